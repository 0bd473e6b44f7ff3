''' <summary>
''' Data Structure for the term under change
''' </summary>
''' 

Public Class TermUnderChange

    ''' <summary>
    ''' Two separate TermGridData instances are kept: one for the edit in progress and one for the
    ''' term's own row data. Both are created up front, so the shortcut properties work before any
    ''' assignment.
    ''' </summary>
    Private objTermDataUnderChange As New TermGridData
    Private blnSettled As Boolean = False
    Private objTermGridData As New TermGridData
    Private blnNewTerm As Boolean = False
    Private intRowIndex As Integer = -1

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
    Public Property IsNewTerm() As Boolean
        Get
            Return blnNewTerm
        End Get
        Set(ByVal value As Boolean)
            blnNewTerm = value
        End Set
    End Property


    ''' <summary>
    ''' The setter stores the given reference. Later writes through UnderChangeTermNo, Start or End
    ''' therefore change that same object, wherever else it is held.
    ''' </summary>
    Public Property UnderChangeTerm() As TermGridData
        Get
            Return objTermDataUnderChange
        End Get
        Set(ByVal value As TermGridData)
            objTermDataUnderChange = value
        End Set
    End Property

    ''' <summary>
    ''' The shortcut properties dereference objTermDataUnderChange, so they throw
    ''' NullReferenceException if UnderChangeTerm was set to Nothing.
    ''' </summary>
    Public Property UnderChangeTermNo() As String
        Get
            Return objTermDataUnderChange.Term
        End Get
        Set(ByVal value As String)
            objTermDataUnderChange.Term = value
        End Set
    End Property

    Public Property UnderChangeTermStart() As String
        Get
            Return objTermDataUnderChange.Starting
        End Get
        Set(ByVal value As String)
            objTermDataUnderChange.Starting = value
        End Set
    End Property

    Public Property UnderChangeTermEnd() As String
        Get
            Return objTermDataUnderChange.Ending
        End Get
        Set(ByVal value As String)
            objTermDataUnderChange.Ending = value
        End Set
    End Property


    ''' <summary>
    ''' Works like UnderChangeTerm, but for the second instance. Only its Term has a shortcut,
    ''' through TermNo; its start and end must be reached through TermData.
    ''' </summary>
    Public Property TermData() As TermGridData
        Get
            Return objTermGridData
        End Get
        Set(ByVal value As TermGridData)
            objTermGridData = value
        End Set
    End Property

    Public Property TermNo() As String
        Get
            Return objTermGridData.Term
        End Get
        Set(ByVal value As String)
            objTermGridData.Term = value
        End Set
    End Property

    ''' <summary>
    ''' Stays -1 until a caller assigns a row.
    ''' </summary>
    Public Property RowIndex() As Integer
        Get
            Return intRowIndex
        End Get
        Set(ByVal value As Integer)
            intRowIndex = value
        End Set
    End Property

    ''' <summary>
    ''' Settled and IsNewTerm are plain flags that no other property here changes.
    ''' </summary>
    Public Property Settled() As Boolean
        Get
            Return blnSettled
        End Get
        Set(ByVal value As Boolean)
            blnSettled = value
        End Set
    End Property

End Class
