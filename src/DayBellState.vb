''' <summary>
''' Data Structure for Day_Bell state data
''' </summary> 
''' 
Public Class DayBellState

    ''' <summary>
    ''' Both the current mode and the mode in change start at the same gcintInitialMode value.
    ''' </summary>
    Private intCurrentMode As Integer = gcintInitialMode          ' Mode of Current day
    Private intModeInChange As Integer = gcintInitialMode         ' New mode: Date or Name

    ''' <summary>
    ''' Nothing assigned to a Date gives the default Date value, so these fields are never null.
    ''' </summary>
    Private dtCurrentDate As Date = Nothing         ' Current date
    Private dtDateInChange As Date = Nothing        ' Date being changed

    Private strCurrentName As String = ""           ' Current template name
    Private strNameInChange As String = ""          ' name being changed

    Private blnIsNew As Boolean = False             ' Is current day new
    Private blnIsBackedUp As Boolean = False        ' Currently data is cached
    Private blnIsDeleted As Boolean = False         ' Is current day's data been deleted
    Private blnIsChanged As Boolean = False         ' Is current day's data been changed
    Private blnIsUpdated As Boolean = False         ' Is curent day's data updated in the system
    Private blnIsReady As Boolean = False           ' Is current day's data changes ready
    ''' <summary>
    ''' No other setter touches this flag, so it keeps its value through the resets done by
    ''' IsUpdated, IsDeleted, IsChanged and IsReady.
    ''' </summary>
    Private blnToFinishNow As Boolean = False       ' Complete the final step immeidately

    ''' <summary>
    ''' IsFull has no side effects, and IsUpdated set to False does not clear it.
    ''' </summary>
    Private blnIsFull As Boolean = False            ' If the Bell slots for a day is full

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Accessors
    ''' </summary>
    ''' 
    Public Property CurrentMode() As Integer
        Get
            Return intCurrentMode
        End Get
        Set(ByVal value As Integer)
            intCurrentMode = value
        End Set
    End Property

    Public Property ModeInChange() As Integer
        Get
            Return intModeInChange
        End Get
        Set(ByVal value As Integer)
            intModeInChange = value
        End Set
    End Property

    Public Property CurrentDate() As Date
        Get
            Return dtCurrentDate
        End Get
        Set(ByVal value As Date)
            dtCurrentDate = value
        End Set
    End Property

    Public Property DateInChange() As Date
        Get
            Return dtDateInChange
        End Get
        Set(ByVal value As Date)
            dtDateInChange = value
        End Set
    End Property

    Public Property CurrentName() As String
        Get
            Return strCurrentName
        End Get
        Set(ByVal value As String)
            strCurrentName = value
        End Set
    End Property


    Public Property NameInChange() As String
        Get
            Return strNameInChange
        End Get
        Set(ByVal value As String)
            strNameInChange = value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return blnIsNew
        End Get
        Set(ByVal value As Boolean)
            blnIsNew = value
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

    Public Property ToFinishNow() As Boolean
        Get
            Return blnToFinishNow
        End Get
        Set(ByVal value As Boolean)
            blnToFinishNow = value
        End Set
    End Property

    ''' <summary>
    ''' Setting True also clears changed and ready and marks the day as updated. Setting False
    ''' changes only this flag.
    ''' </summary>
    Public Property IsDeleted() As Boolean
        Get
            Return blnIsDeleted
        End Get
        Set(ByVal value As Boolean)
            blnIsDeleted = value
            If blnIsDeleted Then
                blnIsChanged = False
                blnIsReady = False
                blnIsUpdated = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting False is the reset: changed, backed-up, ready and deleted all drop to False, while
    ''' IsNew, IsFull and ToFinishNow keep their values. For example, IsDeleted = True sets updated
    ''' to True, and a later IsUpdated = False clears deleted again. Setting True changes nothing
    ''' else.
    ''' </summary>
    Public Property IsUpdated() As Boolean
        Get
            Return blnIsUpdated
        End Get
        Set(ByVal value As Boolean)
            blnIsUpdated = value
            If Not blnIsUpdated Then
                blnIsChanged = False
                blnIsBackedUp = False
                blnIsReady = False
                blnIsDeleted = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Clearing changed also clears ready, and IsReady = False clears changed, so clearing either
    ''' flag clears both. Setting True affects only its own flag, so both must be set to get both
    ''' True.
    ''' </summary>
    Public Property IsChanged() As Boolean
        Get
            Return blnIsChanged
        End Get
        Set(ByVal value As Boolean)
            blnIsChanged = value
            If Not blnIsChanged Then
                blnIsReady = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mirror of IsChanged: False here also resets changed, and True leaves changed as it is.
    ''' </summary>
    Public Property IsReady() As Boolean
        Get
            Return blnIsReady
        End Get
        Set(ByVal value As Boolean)
            blnIsReady = value
            If Not blnIsReady Then
                blnIsChanged = False
            End If
        End Set
    End Property

    Public Property IsFull() As Boolean
        Get
            Return blnIsFull
        End Get
        Set(ByVal value As Boolean)
            blnIsFull = value
        End Set
    End Property

End Class
