''' <summary>
''' Holds one template record: a type, an ID, a name, a settings string and a Code. The full
''' constructor copies its arguments, with Code defaulting to 0. The parameterless one leaves Type
''' and ID at -1, Name and Settings at "" and Code at 0. The properties read and write their fields
''' directly, with no validation.
''' </summary>
Public Class TemplateData
    Private intType As Integer = -1
    Private intID As Integer = -1
    Private strName As String = ""
    Private strSettings As String = ""
    Private intCode As Integer = 0

    Public Sub New()

    End Sub

    Public Sub New(Type As Integer, ID As Integer, Name As String, Settings As String, Optional Code As Integer = 0)
        intType = Type
        intID = ID
        strName = Name
        strSettings = Settings
        intCode = Code
    End Sub

    Public Property Type() As Integer
        Get
            Return intType
        End Get
        Set(ByVal value As Integer)
            intType = value
        End Set
    End Property

    Public Property ID() As Integer
        Get
            Return intID
        End Get
        Set(ByVal value As Integer)
            intID = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal value As String)
            strName = value
        End Set
    End Property

    Public Property Settings() As String
        Get
            Return strSettings
        End Get
        Set(ByVal value As String)
            strSettings = value
        End Set
    End Property

    Public Property Code() As Integer
        Get
            Return intCode
        End Get
        Set(ByVal value As Integer)
            intCode = value
        End Set
    End Property

End Class
