''' <summary>
''' Pairs a record ID with a bell-settings string. The empty constructor leaves the ID at -1 and the
''' settings empty, while the second constructor sets both. Both properties read and write their
''' fields directly.
''' </summary>
Public Class RecordIdAndBellSettings

    Private intID As Integer = -1
    Private strSettings As String = ""

    Public Sub New()

    End Sub

    Public Sub New(ByVal ID As Integer, ByVal Settings As String)
      intID = ID
      strSettings = Settings
    End Sub

    Public Property RecordID() As Integer
        Get
            Return intID
        End Get

        Set(ByVal Value As Integer)
            intID = Value
        End Set
    End Property

    Public Property BellSettings() As String
        Get
            Return strSettings
        End Get

        Set(ByVal Value As String)
            strSettings = Value
        End Set
    End Property
End Class
