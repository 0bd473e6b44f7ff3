' Carries the data for one special-bell row. It holds a list of DayGridData, the row number and
' title ID, an optional start time with a flag marking it fixed, and a flag saying the list is
' full. Every property reads and writes its field directly, with no checks.
Option Strict On

Public Class SpecialBellParameters
    ''' <summary>
    ''' Starts as an empty list, so BellList is not Nothing after the default constructor.
    ''' </summary>
    Private ltBells As New List(Of DayGridData)
    ''' <summary>
    ''' Stays at -1 until a row number is given.
    ''' </summary>
    Private intRowNo As Integer = -1
    Private IntTitleID As Integer = 0
    Private strStartTime As String = ""
    Private blnStartTimeUnchangable As Boolean = False
    Private blnIsFull As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(ByVal BellList As List(Of DayGridData), ByVal RowNo As Integer, ByVal TitleID As Integer, ByVal IsFullFlag As Boolean, Optional ByVal StartTime As String = "", Optional ByVal StartTimeFlag As Boolean = False)
        ' Keeps the caller's list itself, not a copy, so changes made through either reference
        ' show in both.
        ltBells = BellList
        intRowNo = RowNo
        IntTitleID = TitleID
        strStartTime = StartTime
        blnStartTimeUnchangable = StartTimeFlag
        blnIsFull = IsFullFlag
    End Sub

    Public Property BellList() As List(Of DayGridData)
        Get
            Return ltBells
        End Get

        Set(ByVal Value As List(Of DayGridData))
            ltBells = Value
        End Set
    End Property

    Public Property RowNo() As Integer
        Get
            Return intRowNo
        End Get

        Set(ByVal Value As Integer)
            intRowNo = Value
        End Set
    End Property

    Public Property TitleID() As Integer
        Get
            Return IntTitleID
        End Get

        Set(ByVal Value As Integer)
            IntTitleID = Value
        End Set
    End Property

    Public Property StartTime() As String
        Get
            Return strStartTime
        End Get

        Set(ByVal Value As String)
            strStartTime = Value
        End Set
    End Property

    Public Property TimeUnchangable() As Boolean
        Get
            Return blnStartTimeUnchangable
        End Get

        Set(ByVal Value As Boolean)
            blnStartTimeUnchangable = Value
        End Set
    End Property

    Public Property ListIsFull() As Boolean
        Get
            Return blnIsFull
        End Get

        Set(ByVal Value As Boolean)
            blnIsFull = Value
        End Set
    End Property

End Class
