Public Class HolidayInfo

    Private intID As Integer = -1
    Private intYear As Integer = -1
    Private strName As String = " "
    ''' <summary>
    ''' When unset, Day is DateTime.MinValue, whose year is 1.
    ''' </summary>
    Private dtDate As Date = Nothing
    Private intState As Integer = -1

    Public Sub New()

    End Sub

    Public Sub New(Id As Integer, Nm As String, Dt As Date, Stt As Integer)
        intID = Id
        strName = Nm
        dtDate = Dt
        ' Year is copied from the date once, here. Setting Day later does not update Year, and
        ' setting Year does not change Day.
        intYear = dtDate.Year
        intState = Stt
    End Sub

    Public Property ID() As Integer
        Get
            Return intID
        End Get
        Set(ByVal value As Integer)
            intID = value
        End Set
    End Property


    Public Property Year() As Integer
        Get
            Return intYear
        End Get
        Set(ByVal value As Integer)
            intYear = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Property Day() As Date
        Get
            Return dtDate
        End Get
        Set(ByVal value As Date)
            dtDate = value
        End Set
    End Property

    Public Property State() As Integer
        Get
            Return intState
        End Get
        Set(ByVal value As Integer)
            intState = value
        End Set
    End Property

End Class
