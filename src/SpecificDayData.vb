''' <summary>
''' Holds one day's bell record, keyed by integer day numbers and a year, together with a settings
''' string, a bell settings pointer and two flags. The full constructor copies each argument; when
''' omitted, Day2 defaults to -1 and Adopted and TemplateApplied to False. The parameterless
''' constructor leaves DayNo1, DayNo2 and YearNo at -1, BellPointer at gcintBellPointerInitialValue
''' and BellSettings at "". Every property reads or writes its own field with no checks, so nothing
''' keeps the day numbers and the year consistent with each other.
''' </summary>
Public Class SpecificDayData

    Private intDayNo1 As Integer = -1           ' Current day's OLE date

    Private intDayNo2 As Integer = -1           ' First one is two days linked
    Private intYearNo As Integer = -1           ' year
    Private intBellPointer As Integer = gcintBellPointerInitialValue      ' Days bell settings pointer
    Private strBellSettings As String = ""      ' Days bell settings
    Private blnSettingsAdopted As Boolean = False   ' Is current setting adopted?
    Private blnTemplateApplied As Boolean = False   ' Is current day's templated

    Public Sub New()

    End Sub


    Public Sub New(Day1 As Integer, Year As Integer, Pointer As Integer, _
                SettingsOptional As String, Optional Adopted As Boolean = False, _
                   Optional TemplateApplied As Boolean = False, _
                   Optional Day2 As Integer = -1)
        intDayNo1 = Day1
        intDayNo2 = Day2
        intYearNo = Year
        intBellPointer = Pointer
        strBellSettings = SettingsOptional
        blnSettingsAdopted = Adopted
        blnTemplateApplied = TemplateApplied
    End Sub

    Public Property DayNo1() As Integer
        Get
            Return intDayNo1
        End Get
        Set(ByVal value As Integer)
            intDayNo1 = value
        End Set
    End Property

    Public Property DayNo2() As Integer
        Get
            Return intDayNo2
        End Get
        Set(ByVal value As Integer)
            intDayNo2 = value
        End Set
    End Property

    Public Property YearNo() As Integer
        Get
            Return intYearNo
        End Get
        Set(ByVal value As Integer)
            intYearNo = value
        End Set
    End Property

    Public Property BellSettings() As String
        Get
            Return strBellSettings
        End Get
        Set(ByVal value As String)
            strBellSettings = value
        End Set
    End Property

    Public Property BellPointer() As Integer
        Get
            Return intBellPointer
        End Get
        Set(ByVal value As Integer)
            intBellPointer = value
        End Set
    End Property

    Public Property SettingsAdopted() As Boolean
        Get
            Return blnSettingsAdopted
        End Get
        Set(ByVal value As Boolean)
            blnSettingsAdopted = value
        End Set
    End Property

    Public Property TemplateApplied() As Boolean
        Get
            Return blnTemplateApplied
        End Get
        Set(ByVal value As Boolean)
            blnTemplateApplied = value
        End Set
    End Property

End Class
