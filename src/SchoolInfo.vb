' Holds one school's name, office email, MoENo and ID. A value of -1 in ID or MoENo means none was
' given.
Option Strict On

Public Class SchoolInfo
    Private intID As Integer = -1
    Private strName As String = ""
    Private strEmail As String = ""
    Private intMoENo As Integer = -1

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The ID comes last and is optional, so a record that is not yet stored can be built without
    ''' one.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal email As String, ByVal MoENo As Integer, Optional ByVal ID As Integer = -1)
        intID = ID
        strName = name
        strEmail = email
        intMoENo = MoENo
    End Sub

    ''' <summary>
    ''' There is no setter, so only the parameterised constructor can set the ID.
    ''' </summary>
    Public ReadOnly Property ID() As Integer
        Get
            Return intID
        End Get
    End Property

    Public Property SchoolName() As String
        Get
            Return strName
        End Get

        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property OfficeEmail() As String
        Get
            Return strEmail
        End Get

        Set(ByVal Value As String)
            strEmail = Value
        End Set
    End Property

    Public Property MoENo() As Integer
        Get
            Return intMoENo
        End Get

        Set(ByVal Value As Integer)
            intMoENo = Value
        End Set
    End Property

End Class
