''' <summary>
''' Holds a name with start and end dates in private fields.
''' </summary>
Public Class TimeTrinity

    Private Name As String
    Private StartDate As Date
    Private EndDate As Date
    Public Sub New()
    End Sub
End Class
