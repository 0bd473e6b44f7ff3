''' <summary>
''' Data Structure for Special Bell Grid
''' </summary>

Public Class SpecialBellData


    Private strTitle As String = ""
    Private strID As String = ""
    Private blnIsMutiple As Boolean

    Private intInterval As Integer = 0
    Private intSeconds As Integer = 0
    Private intBellNum As Integer = 0
    Private blnStartTimeUnchangable As Boolean = False
    ''' <summary>
    ''' Defaults to the moment the object is created.
    ''' </summary>
    Private dtStart As Date = Now
    ''' <summary>
    ''' Assigning Now to a String converts the current time to text in the current culture's format.
    ''' So EndTime is text while StartTime is a Date.
    ''' </summary>
    Private strEnd As String = Now

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Start is parsed with CDate and throws InvalidCastException if it is not a date or time
    ''' string. dEnd is stored verbatim. Seconds and BellNum come last in the argument list, after
    ''' the two time arguments.
    ''' </summary>
    Public Sub New(Title As String, ID As String, Interval As Integer, _
                   TimeUnchangable As Boolean, Start As String, _
                   dEnd As String, Seconds As Integer, BellNum As Integer)
        strTitle = Title
        strID = ID
        intInterval = Interval
        intSeconds = Seconds
        intBellNum = BellNum
        blnStartTimeUnchangable = TimeUnchangable
        ' CDate on a bare time string yields that time on the default date, so only the time part
        ' carries meaning.
        dtStart = CDate(Start)
        strEnd = dEnd
    End Sub


    Public Property Title() As String
        Get
            Return strTitle
        End Get
        Set(ByVal Value As String)
            strTitle = Value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return strID
        End Get

        Set(ByVal Value As String)
            strID = Value

        End Set
    End Property

    Public Property BellNum() As Integer
        Get
            Return intBellNum
        End Get

        Set(ByVal Value As Integer)
            intBellNum = Value

        End Set
    End Property

    Public Property Interval() As Integer
        Get
            Return intInterval
        End Get

        Set(ByVal Value As Integer)
            intInterval = Value

        End Set
    End Property

    Public Property Sec() As Integer
        Get
            Return intSeconds
        End Get

        Set(ByVal Value As Integer)
            intSeconds = Value

        End Set
    End Property


    ''' <summary>
    ''' Only stored here: the StartTime setter does not consult this flag, so enforcing it is up to
    ''' callers.
    ''' </summary>
    Public Property StartTimeUnchangable() As Boolean
        Get
            Return blnStartTimeUnchangable
        End Get

        Set(ByVal Value As Boolean)
            blnStartTimeUnchangable = Value

        End Set
    End Property

    Public Property StartTime() As Date
        Get
            Return dtStart
        End Get
        Set(ByVal Value As Date)
            dtStart = Value

        End Set
    End Property

    Public Property EndTime() As String
        Get
            Return strEnd
        End Get
        Set(ByVal Value As String)
            strEnd = Value

        End Set
    End Property

End Class
