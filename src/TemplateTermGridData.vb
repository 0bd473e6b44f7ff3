''' <summary>
''' Data Structure for Template of a Term
''' </summary>
''' 

Public Class TemplateTermGridData

    ''' <summary>
    ''' Every weekday name starts as "", so unused days read as empty rather than Nothing.
    ''' </summary>
    Private strTemplateWeekName As String = ""
    Private strMonBellName As String = ""
    Private strTueBellName As String = ""
    Private strWedBellName As String = ""
    Private strThuBellName As String = ""
    Private strFriBellName As String = ""
    Private strSatBellName As String = ""
    Private strSunBellName As String = ""


    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sat and Sun are optional and default to "", so a call with only Monday to Friday leaves the
    ''' weekend slots empty.
    ''' </summary>
    Public Sub New(Week As String, Mon As String, Tue As String, Wed As String, _
                   Thu As String, Fri As String, Optional Sat As String = "", _
                   Optional Sun As String = "")

        ' Week is the row's label; the seven day fields hold the name chosen for each weekday in
        ' that row.
        strTemplateWeekName = Week
        strMonBellName = Mon
        strTueBellName = Tue
        strWedBellName = Wed
        strThuBellName = Thu
        strFriBellName = Fri
        strSatBellName = Sat
        strSunBellName = Sun

    End Sub

    ''' <summary>
    ''' Accessors
    ''' </summary>
    ''' 
    Public Property Week() As String
        Get
            Return strTemplateWeekName
        End Get
        Set(ByVal value As String)
            strTemplateWeekName = value
        End Set
    End Property

    ''' <summary>
    ''' The day properties store any text as given, with no check against existing names.
    ''' </summary>
    Public Property Mon() As String
        Get
            Return strMonBellName
        End Get
        Set(ByVal value As String)
            strMonBellName = value
        End Set
    End Property

    Public Property Tue() As String
        Get
            Return strTueBellName
        End Get
        Set(ByVal value As String)
            strTueBellName = value
        End Set
    End Property

    Public Property Wed() As String
        Get
            Return strWedBellName
        End Get
        Set(ByVal value As String)
            strWedBellName = value
        End Set
    End Property

    Public Property Thu() As String
        Get
            Return strThuBellName
        End Get
        Set(ByVal value As String)
            strThuBellName = value
        End Set
    End Property

    Public Property Fri() As String
        Get
            Return strFriBellName
        End Get

        Set(ByVal value As String)
            strFriBellName = value

        End Set
    End Property

    ''' <summary>
    ''' Sat and Sun behave like the weekday properties but are the only ones the full constructor
    ''' can omit.
    ''' </summary>
    Public Property Sat() As String
        Get
            Return strSatBellName
        End Get

        Set(ByVal value As String)
            strSatBellName = value

        End Set
    End Property


    Public Property Sun() As String
        Get
            Return strSunBellName
        End Get

        Set(ByVal value As String)
            strSunBellName = value

        End Set
    End Property

End Class
