''' <summary>
''' Holds one text value for each day of the week, Monday to Sunday, each starting as an empty
''' string and read or replaced through its own property.
''' </summary>
Public Class WeekGridData
    Private strMon As String = ""
    Private strTue As String = ""
    Private strWed As String = ""
    Private strThu As String = ""
    Private strFri As String = ""
    Private strSat As String = ""
    Private strSun As String = ""
    Sub New()
    End Sub
    ''' <summary>
    ''' Arguments run Monday first and Sunday last, the same order as the fields and properties, so
    ''' swapping two arguments silently puts text under the wrong day.
    ''' </summary>
    Public Sub New(Mon As String, Tue As String, Wed As String, Thu As String, Fri As String, Sat As String, Sun As String)
        strMon = Mon
        strTue = Tue
        strWed = Wed
        strThu = Thu
        strFri = Fri
        strSat = Sat
        strSun = Sun
    End Sub
    ''' <summary>
    ''' The day properties have no access modifier, which in a class makes them Public; setters
    ''' accept any string, including Nothing.
    ''' </summary>
    Property Mon As String
        Get
            Return Me.strMon
        End Get
        Set(value As String)
            Me.strMon = value
        End Set
    End Property
    Property Tue As String
        Get
            Return Me.strTue
        End Get
        Set(value As String)
            Me.strTue = value
        End Set
    End Property
    Property Wed As String
        Get
            Return Me.strWed
        End Get
        Set(value As String)
            Me.strWed = value
        End Set
    End Property
    Property Thu As String
        Get
            Return Me.strThu
        End Get
        Set(value As String)
            Me.strThu = value
        End Set
    End Property
    Property Fri As String
        Get
            Return Me.strFri
        End Get
        Set(value As String)
            Me.strFri = value
        End Set
    End Property
    Property Sat As String
        Get
            Return Me.strSat
        End Get
        Set(value As String)
            Me.strSat = value
        End Set
    End Property
    Property Sun As String
        Get
            Return Me.strSun
        End Get
        Set(value As String)
            Me.strSun = value
        End Set
    End Property

End Class
