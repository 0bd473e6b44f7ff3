''' <summary>
''' Data Structure for One row in the DayGrid
''' </summary>
''' 

Public Class DayGridData

    Private strName As String = ""
    Private strStart As String = ""
    ''' <summary>
    ''' Exposed through the Duration property rather than a property named after the field.
    ''' </summary>
    Private strSeconds As String = ""
    Private strConfirm As String = ""

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Confirm defaults to "". All four values are stored as text without parsing, so a non-numeric
    ''' Seconds or a malformed Start is accepted.
    ''' </summary>
    Public Sub New(Name As String, Start As String, Seconds As String, Optional Confirm As String = "")

        strName = Name
        strStart = Start
        strSeconds = Seconds
        strConfirm = Confirm

    End Sub

    ''' <summary>
    ''' Accessors
    ''' </summary>
    ''' 
    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Start() As String
        Get
            Return strStart
        End Get
        Set(ByVal Value As String)
            strStart = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes strSeconds as plain text, with no numeric check.
    ''' </summary>
    Public Property Duration() As String
        Get
            Return strSeconds
        End Get

        Set(ByVal Value As String)
            strSeconds = Value

        End Set
    End Property

    Public Property Confirm() As String
        Get
            Return strConfirm
        End Get

        Set(ByVal Value As String)
            strConfirm = Value

        End Set
    End Property

End Class
