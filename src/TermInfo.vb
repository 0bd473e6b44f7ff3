''' <summary>
''' Holds one term of a year (year, term number, start and end dates, an integer code and an ID)
''' behind plain properties that store any value given, with no checks between the fields.
''' </summary>
Public Class TermInfo
    ''' <summary>
    ''' Stays -1 unless an Id is passed to the full constructor or set later.
    ''' </summary>
    Private intID As Integer = -1
    Private intYear As Integer = -1
    Private intTermNo As Integer = -1
    ''' <summary>
    ''' Nothing is Date.MinValue (1 Jan 0001), which stands for "no date set" for both dates.
    ''' </summary>
    Private dtStartDate As Date = Nothing
    Private dtEndDate As Date = Nothing
    ''' <summary>
    ''' Code starts at 0, unlike the other integers, which start at -1.
    ''' </summary>
    Private intCode As Integer = 0
    Sub New()
    End Sub
    ''' <summary>
    ''' Arguments run year, term, start, end, code, then the optional ID; dates are stored as given,
    ''' with no check that the start precedes the end.
    ''' </summary>
    Public Sub New(Yr As Integer, Tr As Integer, St As Date, En As Date, Cd As Integer, Optional Id As Integer = -1)
        intID = Id
        intYear = Yr
        intTermNo = Tr
        dtStartDate = St
        dtEndDate = En
        intCode = Cd
    End Sub
    Public Property ID As Integer
        Get
            Return Me.intID
        End Get
        Set(value As Integer)
            Me.intID = value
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
    Public Property TermNo As Integer
        Get
            Return Me.intTermNo
        End Get
        Set(value As Integer)
            Me.intTermNo = value
        End Set
    End Property
    Public Property StartDate As Date
        Get
            Return Me.dtStartDate
        End Get
        Set(value As Date)
            Me.dtStartDate = value
        End Set
    End Property
    Public Property EndDate As Date
        Get
            Return Me.dtEndDate
        End Get
        Set(value As Date)
            Me.dtEndDate = value
        End Set
    End Property
    Public Property Code As Integer
        Get
            Return Me.intCode
        End Get
        Set(value As Integer)
            Me.intCode = value
        End Set
    End Property

End Class
