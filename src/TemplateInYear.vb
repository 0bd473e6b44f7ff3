''' <summary>
''' Template in the i-Bell system
''' </summary>

Public Class TemplateInYear

    ''' <summary>
    ''' Starts at 0, while both template IDs start at -1.
    ''' </summary>
    Private intYearIndexRecordID As Integer = 0
    Private intCurrentYear As Integer = 0

    ''' <summary>
    ''' The applied and the selected template are kept as separate name and ID pairs. Setting one
    ''' pair never changes the other, and within a pair the name and ID are not kept in sync.
    ''' </summary>
    Private strAppliedTemplateName As String = ""
    Private intAppliedTemplateID As Integer = -1
    Private strSelectedTemplateName As String = ""
    Private intSelectedTemplateID As Integer = -1
    ''' <summary>
    ''' Term numbers are held as a single string whose layout is not parsed or checked here.
    ''' </summary>
    Private strTemplatedTermNumbers As String = ""

    ''' <summary>
    ''' IsDefined is independent of DefinedTermNumbers and DefinedTermNames: assigning either string
    ''' leaves the flag unchanged.
    ''' </summary>
    Private blnIsDefined As Boolean = False
    Private strDefinedTermNumbers As String = ""
    Private strDefinedTermNames As String = ""

    Private intTemaplateType As Integer = -1
    ''' <summary>
    ''' Defaults to True here, whereas DayBellData's template flag starts False.
    ''' </summary>
    Private blnIsTemplateDay As Boolean = True
    ''' <summary>
    ''' Has no initializer, so it starts False.
    ''' </summary>
    Private blnApply As Boolean

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    Public Property RecordID() As Integer
        Get
            Return intYearIndexRecordID
        End Get
        Set(ByVal value As Integer)
            intYearIndexRecordID = value
        End Set
    End Property

    Public Property CurrentYear() As Integer
        Get
            Return intCurrentYear
        End Get
        Set(ByVal value As Integer)
            intCurrentYear = value
        End Set
    End Property

    Public Property AppliedTemplateName() As String
        Get
            Return strAppliedTemplateName
        End Get
        Set(ByVal value As String)
            strAppliedTemplateName = value
        End Set
    End Property

    Public Property AppliedTemplateID() As Integer
        Get
            Return intAppliedTemplateID
        End Get
        Set(ByVal value As Integer)
            intAppliedTemplateID = value
        End Set
    End Property


    Public Property SelectedTemplateName() As String
        Get
            Return strSelectedTemplateName
        End Get
        Set(ByVal value As String)
            strSelectedTemplateName = value
        End Set
    End Property

    Public Property SelectedTemplateID() As Integer
        Get
            Return intSelectedTemplateID
        End Get
        Set(ByVal value As Integer)
            intSelectedTemplateID = value
        End Set
    End Property

    ''' <summary>
    ''' Stored verbatim; no consistency with DefinedTermNumbers is enforced.
    ''' </summary>
    Public Property TemplatedTermNumbers() As String
        Get
            Return strTemplatedTermNumbers
        End Get
        Set(ByVal value As String)
            strTemplatedTermNumbers = value
        End Set
    End Property


    Public Property IsDefined() As Boolean
        Get
            Return blnIsDefined
        End Get
        Set(ByVal value As Boolean)
            blnIsDefined = value
        End Set
    End Property

    Public Property DefinedTermNumbers() As String
        Get
            Return strDefinedTermNumbers
        End Get
        Set(ByVal value As String)
            strDefinedTermNumbers = value
        End Set
    End Property

    Public Property DefinedTermNames() As String
        Get
            Return strDefinedTermNames
        End Get
        Set(ByVal value As String)
            strDefinedTermNames = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at -1 and is not tied to either template ID.
    ''' </summary>
    Public Property TemaplateType() As Integer
        Get
            Return intTemaplateType
        End Get
        Set(ByVal value As Integer)
            intTemaplateType = value
        End Set
    End Property

    Public Property IsTemplateDay() As Boolean
        Get
            Return blnIsTemplateDay
        End Get
        Set(ByVal value As Boolean)
            blnIsTemplateDay = value
        End Set
    End Property

    Public Property ToApply() As Boolean
        Get
            Return blnApply
        End Get
        Set(ByVal value As Boolean)
            blnApply = value
        End Set
    End Property

End Class
