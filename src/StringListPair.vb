''' <summary>
''' Keeps two parallel string lists, Name and Value. AddNameValuePair appends to both lists, so
''' their indexes stay aligned. AddNameItem and AddValueItem each append to one list only, which can
''' leave the counts unequal. The two count properties report each list's size separately, and the
''' setters store the given list reference in place of the current one.
''' </summary>
Public Class StringListPair
    Private ltName As New List(Of String)
    Private ltValue As New List(Of String)


    Public Sub New()

    End Sub

    Public Property Name() As List(Of String)
        Get
            Return ltName
        End Get
        Set(ByVal value As List(Of String))
            ltName = value
        End Set
    End Property

    Public Property Value() As List(Of String)
        Get
            Return ltValue
        End Get
        Set(ByVal value As List(Of String))
            ltValue = value
        End Set
    End Property

    Public Sub AddNameItem(strName As String)
        ltName.Add(strName)
    End Sub

    Public Sub AddValueItem(strValue As String)
        ltValue.Add(strValue)
    End Sub

    Public Sub AddNameValuePair(strName As String, strValue As String)
        ltName.Add(strName)
        ltValue.Add(strValue)
    End Sub

    Public ReadOnly Property GetNameCount() As Integer
        Get
            Return ltName.Count
        End Get
    End Property

    Public ReadOnly Property GetValueCount() As Integer
        Get
            Return ltValue.Count
        End Get
    End Property

End Class
