''' <summary>
''' Tracks template selection and editing state with one step of history. Setting CurrentType,
''' CurrentName, CurrentRowIndex or CurrentDataList first copies the old current value into the
''' matching read-only Previous member. For example, assigning rows 2 then 5 leaves CurrentRowIndex
''' 5 and PreviousRowIndex 2, and assigning the same value twice makes both equal. The Changed
''' members, DataBackup, IsBackedUp, IsChanged and the selection flags are plain stored values with
''' no such shift. Types and indexes start at -1, and the data objects start as separate new Object
''' instances, not Nothing.
''' </summary>
Public Class TemplateDataState

    Private intCurrentType As Integer = -1
    Private intPreviousType As Integer = -1
    Private intChangedType As Integer = -1
    Private strCurrentName As String = ""
    Private strPreviousName As String = ""

    Private intCurrentRowIndex As Integer = -1
    Private intPreviousRowIndex As Integer = -1
    Private intChangedRowIndex As Integer = -1
    Private objDataBackup As Object = New Object
    Private blnIsBackedUp As Boolean = False
    Private objCurrentData As Object = New Object
    Private objPreviousData As Object = New Object
    Private blnIsChanged As Boolean = False

    Private blnOneRowSelected As Boolean = False
    Private blnMultiRowsSelected As Boolean = False


    Public Sub New()

    End Sub

    Public Property CurrentType() As Integer
        Get
            Return intCurrentType
        End Get
        Set(ByVal value As Integer)
            intPreviousType = intCurrentType
            intCurrentType = value
        End Set
    End Property

    Public ReadOnly Property PreviousType() As Integer
        Get
            Return intPreviousType
        End Get
    End Property

    Public Property ChangedType() As Integer
        Get
            Return intChangedType
        End Get
        Set(ByVal value As Integer)
            intChangedType = value
        End Set
    End Property

    Public Property CurrentName() As String
        Get
            Return strCurrentName
        End Get
        Set(ByVal value As String)
            strPreviousName = strCurrentName
            strCurrentName = value
        End Set
    End Property

    Public ReadOnly Property PreviousName() As String
        Get
            Return strPreviousName
        End Get
    End Property


    Public Property CurrentRowIndex() As Integer
        Get
            Return intCurrentRowIndex
        End Get
        Set(ByVal value As Integer)
            intPreviousRowIndex = intCurrentRowIndex
            intCurrentRowIndex = value
        End Set
    End Property

    Public ReadOnly Property PreviousRowIndex() As Integer
        Get
            Return intPreviousRowIndex
        End Get
    End Property

    Public Property ChangedRowIndex() As Integer
        Get
            Return intChangedRowIndex
        End Get
        Set(ByVal value As Integer)
            intChangedRowIndex = value
        End Set
    End Property

    Public Property IsChanged() As Boolean
        Get
            Return blnIsChanged
        End Get
        Set(ByVal value As Boolean)
            blnIsChanged = value
        End Set
    End Property

    Public Property CurrentDataList() As Object
        Get
            Return objCurrentData
        End Get
        Set(ByVal value As Object)
            objPreviousData = objCurrentData
            objCurrentData = value
        End Set
    End Property

    Public ReadOnly Property PreviouseDataList() As Object
        Get
            Return objPreviousData
        End Get
    End Property

    Public Property DataBackup() As Object
        Get
            Return objDataBackup
        End Get
        Set(ByVal value As Object)
            objDataBackup = value
        End Set
    End Property

    Public Property IsBackedUp() As Boolean
        Get
            Return blnIsBackedUp
        End Get
        Set(ByVal value As Boolean)
            blnIsBackedUp = value
        End Set
    End Property

    Public Property OneRowSelected() As Boolean
        Get
            Return blnOneRowSelected
        End Get
        Set(ByVal value As Boolean)
            blnOneRowSelected = value
        End Set
    End Property

    Public Property MultiRowsSelected() As Boolean
        Get
            Return blnMultiRowsSelected
        End Get
        Set(ByVal value As Boolean)
            blnMultiRowsSelected = value
        End Set
    End Property


End Class
