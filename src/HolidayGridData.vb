''' <summary>
''' Holiday Grid data structure
''' </summary>
''' 

Public Class HolidayGridData

    Private strHolidayName As String = ""
    Private dtDate As Date = Nothing
    ''' <summary>
    ''' Starts as a single space, so an instance from the parameterless constructor shows " " as its
    ''' Day and returns the default Date from GetDate.
    ''' </summary>
    Private strDate As String = " "
    Private blnIsEveryYear As Boolean = False

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    Public Sub New(HolidayName As String, HolidayDate As Date)
        strHolidayName = HolidayName
        dtDate = HolidayDate
        ' A year equal to gcintEveryYear marks a yearly holiday. Day then shows day and month
        ' only, unpadded: day 5 of month 3 gives "5/3".
        If dtDate.Year = gcintEveryYear Then
            blnIsEveryYear = True
            strDate = dtDate.Day & "/" & dtDate.Month
        Else
            ' Any other year is formatted with the current culture's short date pattern "d".
            strDate = dtDate.ToString("d")
        End If
    End Sub

    ''' <summary>
    ''' Accessors
    ''' </summary>
    ''' 
    Public Property Holiday() As String
        Get
            Return strHolidayName
        End Get
        Set(ByVal value As String)
            strHolidayName = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces only the display text. GetDate and IsEveryYear keep the values derived
    ''' in the constructor.
    ''' </summary>
    Public Property Day() As String
        Get
            Return strDate
        End Get
        Set(ByVal value As String)
            strDate = value
        End Set
    End Property

    Public Function GetDate() As Date
        Return dtDate
    End Function

    Public Function IsEveryYear() As Boolean
        Return blnIsEveryYear
    End Function

End Class
