''' <summary>
''' Describes one year: a mode, the year number, defined and templated terms kept as strings, a term
''' total, the applied template's name and type, and the YearSunchronised flag. Values pass straight
''' through the constructor and properties with no checks between them, such as TermTotal against
''' the term strings.
''' </summary>
Public Class YearIndexData
    ''' <summary>
    ''' Mode and TemplateType start at -1 and Year at 0 when the parameterless constructor is used.
    ''' </summary>
    Private intMode As Integer = -1
    Private intYear As Integer = 0
    Private strDefinedTerms As String = ""
    Private intTermTotal As Integer = 0
    Private strTemplatedTerms As String = ""
    Private strAppliedTemplateName As String = ""
    Private intTemplateType As Integer = -1
    Private blnYearSunchronised As Boolean = False
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The term total and the flag come last as optional arguments, after the template name and
    ''' type, so callers that omit them get 0 and False; the required arguments run mode, year,
    ''' defined terms, templated terms, name, type.
    ''' </summary>
    Public Sub New(intMd As Integer, intYr As Integer, strDefindedTms As String, _
                   strTemplatedTms As String, strName As String, intType As Integer, _
                   Optional intTotal As Integer = 0, Optional blnDone As Boolean = False)
        intMode = intMd
        intYear = intYr
        strDefinedTerms = strDefindedTms
        intTermTotal = intTotal
        strTemplatedTerms = strTemplatedTms
        strAppliedTemplateName = strName
        intTemplateType = intType
        blnYearSunchronised = blnDone
    End Sub
    Public Property Mode As Integer
        Get
            Return Me.intMode
        End Get
        Set(value As Integer)
            Me.intMode = value
        End Set
    End Property
    Public Property Year As Integer
        Get
            Return Me.intYear
        End Get
        Set(value As Integer)
            Me.intYear = value
        End Set
    End Property
    Public Property DefinedTerms As String
        Get
            Return Me.strDefinedTerms
        End Get
        Set(value As String)
            Me.strDefinedTerms = value
        End Set
    End Property
    Public Property TermTotal As Integer
        Get
            Return Me.intTermTotal
        End Get
        Set(value As Integer)
            Me.intTermTotal = value
        End Set
    End Property
    Public Property TemplatedTerms As String
        Get
            Return Me.strTemplatedTerms
        End Get
        Set(value As String)
            Me.strTemplatedTerms = value
        End Set
    End Property
    Public Property AppliedTemplateName As String
        Get
            Return Me.strAppliedTemplateName
        End Get
        Set(value As String)
            Me.strAppliedTemplateName = value
        End Set
    End Property
    Public Property TemplateType As Integer
        Get
            Return Me.intTemplateType
        End Get
        Set(value As Integer)
            Me.intTemplateType = value
        End Set
    End Property
    Public Property YearSunchronised As Boolean
        Get
            Return Me.blnYearSunchronised
        End Get
        Set(value As Boolean)
            Me.blnYearSunchronised = value
        End Set
    End Property

End Class
