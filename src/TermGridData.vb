''' <summary>
''' Holds one term row for a grid as three strings: the term label, its start and its end. Values
''' are stored as given, with no date parsing or ordering check. The parameterless constructor
''' leaves all three as a single space rather than empty, and the constructor's Title argument fills
''' the Term property.
''' </summary>
Public Class TermGridData

    Private strTermNo As String = " "
    Private strStart As String = " "
    Private strEnd As String = " "

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    Public Sub New(Title As String, Starting As String, Ending As String)
        strTermNo = Title
        strStart = Starting
        strEnd = Ending

    End Sub


    ''' <summary>
    ''' Accessors
    ''' </summary>
    ''' 
    Public Property Term() As String
        Get
            Return strTermNo
        End Get
        Set(ByVal value As String)
            strTermNo = value
        End Set
    End Property


    Public Property Starting() As String
        Get
            Return strStart
        End Get
        Set(ByVal value As String)
            strStart = value
        End Set
    End Property


    Public Property Ending() As String
        Get
            Return strEnd
        End Get
        Set(ByVal value As String)
            strEnd = value
        End Set
    End Property

End Class
