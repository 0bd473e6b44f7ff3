''' <summary>
''' Template in the i-Bell system
''' </summary>

Public Class TemplateInTerm

    Private intYear As Integer = 0
    Private intTermNo As Integer = 0
    ''' <summary>
    ''' Both dates stay at the default Date value unless the full constructor supplies them.
    ''' </summary>
    Private dtStart As Date = Nothing
    Private dtEnd As Date = Nothing
    Private strTemplateName As String = ""
    ''' <summary>
    ''' The template ID and type start at -1 and the year and term at 0 when the parameterless
    ''' constructor is used.
    ''' </summary>
    Private intTemplateID As Integer = -1
    Private intTemaplateType As Integer = -1
    Private blnApply As Boolean = False

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Term is the last, optional argument and defaults to 0, even though it follows Year among the
    ''' fields. The dates are stored as given, with no check that the start precedes the end.
    ''' </summary>
    Public Sub New(Year As Integer, StartDate As Date, _
                   EndDate As Date, Template As String, Id As Integer, Type As Integer, _
                   Apply As Boolean, Optional Term As Integer = 0)
        intYear = Year
        intTermNo = Term
        dtStart = StartDate
        dtEnd = EndDate
        strTemplateName = Template
        intTemplateID = Id
        intTemaplateType = Type
        blnApply = Apply
    End Sub

    ' Accessors
    Public Property YearNo() As Integer
        Get
            Return intYear
        End Get
        Set(ByVal value As Integer)
            intYear = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to 0 unless a Term argument or this setter provides a value.
    ''' </summary>
    Public Property TermNo() As Integer
        Get
            Return intTermNo
        End Get
        Set(ByVal value As Integer)
            intTermNo = value
        End Set
    End Property

    ''' <summary>
    ''' The Template selected for a particular term in a year
    ''' </summary>
    ''' 
    Public Property SelectedTemplateName() As String
        Get
            Return strTemplateName
        End Get
        Set(ByVal value As String)
            strTemplateName = value
        End Set
    End Property

    ''' <summary>
    ''' The ID and SelectedTemplateName are set independently, so nothing keeps them referring to
    ''' the same template.
    ''' </summary>
    Public Property SelectedTemplateID() As Integer
        Get
            Return intTemplateID
        End Get
        Set(ByVal value As Integer)
            intTemplateID = value
        End Set
    End Property

    Public Property TemaplateType() As Integer
        Get
            Return intTemaplateType
        End Get
        Set(ByVal value As Integer)
            intTemaplateType = value
        End Set
    End Property


    ''' <summary>
    ''' A plain flag that is False by default; setting it triggers nothing in this class.
    ''' </summary>
    Public Property ToApply() As Boolean
        Get
            Return blnApply
        End Get
        Set(ByVal value As Boolean)
            blnApply = value
        End Set
    End Property

End Class
