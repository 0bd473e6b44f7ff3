''' <summary>
''' Tracks a grid position as the current row and column, plus the row held before the last row
''' assignment, with a separate row-in-change index that is set independently.
''' </summary>
Public Class GridCellCoordinate

    ''' <summary>
    ''' Every index starts at -2, below any valid row or column index.
    ''' </summary>
    Private intCurrentRowNumber As Integer = -2
    Private intPreviousRowNumber As Integer = -2
    Private intRowNumberInChange As Integer = -2
    Private intCurrentColumnNumber As Integer = -2

    Public Sub New()

    End Sub

    Public Property CurrentRowNumber() As Integer
        Get
            Return intCurrentRowNumber
        End Get
        Set(ByVal value As Integer)
            ' The old value is copied before it is overwritten: setting 3 then 5 leaves previous 3
            ' and current 5, and assigning the same value twice makes both equal.
            intPreviousRowNumber = intCurrentRowNumber
            intCurrentRowNumber = value
        End Set
    End Property

    Public ReadOnly Property PreviousRowNumber() As Integer
        Get
            Return intPreviousRowNumber
        End Get
    End Property

    Public Property RowNumberInChange() As Integer
        Get
            Return intRowNumberInChange
        End Get
        Set(ByVal value As Integer)
            intRowNumberInChange = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the row, the column keeps no previous value.
    ''' </summary>
    Public Property CurrentColumnNumber() As Integer
        Get
            Return intCurrentColumnNumber
        End Get
        Set(ByVal value As Integer)
            intCurrentColumnNumber = value

        End Set
    End Property


End Class
