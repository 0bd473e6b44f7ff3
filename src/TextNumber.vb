''' <summary>
''' Pairs a text with an integer, defaulting to an empty string and -1 when not given.
''' </summary>
Public Class TextNumber
    Private strText As String = ""
    Private intNumber As Integer = -1
    Sub New()
    End Sub
    Public Sub New(strT As String, Optional intN As Integer = -1)
        strText = strT
        intNumber = intN
    End Sub
    ''' <summary>
    ''' Text has no access modifier, which in a class makes it Public like Number.
    ''' </summary>
    Property Text As String
        Get
            Return Me.strText
        End Get
        Set(value As String)
            Me.strText = value
        End Set
    End Property
    Public Property Number As Integer
        Get
            Return Me.intNumber
        End Get
        Set(value As Integer)
            Me.intNumber = value
        End Set
    End Property

End Class
