''' <summary>
''' Bell day information
''' </summary>

Public Class SemesterInfo

    Private intTermNo As Integer
    Private strStart As String
    Private strEnd As String
    Private blnValid As Boolean
    ''' <summary>
    ''' UpdateDate, StartDayNo and EndDayNo are not set by the constructor, so they hold the default
    ''' Date and 0 until assigned through their properties.
    ''' </summary>
    Private dtUpdateDate As Date
    Private intStartDayNo As Integer
    Private intEndDayNo As Integer

    ''' <summary>
    ''' This is the only constructor, so every instance needs all four values. Start and end stay as
    ''' unparsed strings, with no check that they are dates or in order.
    ''' </summary>
    Public Sub New(intTn As Integer, strSt As String, strEd As String, blnIsValid As Boolean)

        intTermNo = intTn
        strStart = strSt
        strEnd = strEd
        blnValid = blnIsValid

    End Sub

    Public Property TermNo() As Integer
        Get
            Return intTermNo
        End Get
        Set(ByVal value As Integer)
            intTermNo = value
        End Set
    End Property

    Public Property StartDate() As String
        Get
            Return strStart
        End Get
        Set(ByVal value As String)
            strStart = value
        End Set
    End Property

    Public Property EndDate() As String
        Get
            Return strEnd
        End Get
        Set(ByVal value As String)
            strEnd = value
        End Set
    End Property

    ''' <summary>
    ''' Holds whatever flag the caller passes; it is not computed from the start and end strings.
    ''' </summary>
    Public Property IsValid() As Boolean
        Get
            Return blnValid
        End Get
        Set(ByVal value As Boolean)
            blnValid = value
        End Set
    End Property

    Public Property UpdateDate() As Date
        Get
            Return dtUpdateDate
        End Get
        Set(ByVal value As Date)
            dtUpdateDate = value
        End Set
    End Property
    
    ''' <summary>
    ''' The day numbers are stored as given and are not derived from StartDate or EndDate.
    ''' </summary>
    Public Property StartDayNo() As Integer
        Get
            Return intStartDayNo
        End Get
        Set(ByVal value As Integer)
            intStartDayNo = value
        End Set
    End Property

    Public Property EndDayNo() As Integer
        Get
            Return intEndDayNo
        End Get
        Set(ByVal value As Integer)
            intEndDayNo = value
        End Set
    End Property

End Class
