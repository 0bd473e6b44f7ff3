''' <summary>
''' Holds one user record: ID, username, password and an integer user type, with ID and type
''' defaulting to -1 and the strings to empty.
''' </summary>
Public Class User
    Private intID As Integer = -1
    Private strUsername As String = ""
    Private strPassword As String = ""
    Private intUserType As Integer = -1
    Sub New()
    End Sub
    ''' <summary>
    ''' The user type is optional and stays -1 when omitted; the parameterless constructor keeps
    ''' every default.
    ''' </summary>
    Public Sub New(ID As Integer, Name As String, Password As String, Optional intUsrType As Integer = -1)
        intID = ID
        strUsername = Name
        strPassword = Password
        intUserType = intUsrType
    End Sub
    Public Property ID As Integer
        Get
            Return Me.intID
        End Get
        Set(value As Integer)
            Me.intID = value
        End Set
    End Property
    Public Property Username As String
        Get
            Return Me.strUsername
        End Get
        Set(value As String)
            Me.strUsername = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return Me.strPassword
        End Get
        Set(value As String)
            Me.strPassword = value
        End Set
    End Property
    Public Property UserType As Integer
        Get
            Return Me.intUserType
        End Get
        Set(value As Integer)
            Me.intUserType = value
        End Set
    End Property

End Class
