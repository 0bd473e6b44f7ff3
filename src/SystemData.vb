''' <summary>
''' Holds the single system settings record: bell and alarm device types, relay port name, user
''' verification and mobile alarm flags, and a default term number and year. ID is read-only and
''' always 1. Both full constructors set the device types, port and two flags. The longer one also
''' takes an optional default year followed by a default term, year first, and otherwise both stay
''' 0. The parameterless constructor leaves the device types at -1, the port at "COM9" and both
''' flags False. Every other property reads or writes its field without validation.
''' </summary>
Public Class SystemData
    Private intID As Integer = 1                    'Only one row in system table
    Private intBellDeviceType As Integer = -1       'Bell Device Type
    Private intAlarmDeviceType As Integer = -1      'Alarm device type
    Private strRelayPort As String = "COM9"         'Relay Port
    Private blnVerifyingUser As Boolean = False     ' Is user verifying
    Private blnSetMobileAlarm As Boolean = False    ' To enable using mobile for alarm

    Private intDefaultTermNo As Integer = 0         ' Default Term no
    Private intDefaultTermYear As Integer = 0       ' Default year

    Public Sub New()

    End Sub

    Public Sub New(intBellDevice As Integer, intAlarmDevice As Integer, _
                   relayPort As String, verifying As Boolean, setMobileAlarm As Boolean)


        intBellDeviceType = intBellDevice           ' Bell device selected
        intAlarmDeviceType = intAlarmDevice         ' Alarm device selected
        strRelayPort = relayPort                    ' Bell relay port
        blnVerifyingUser = verifying                ' Is user verifying
        blnSetMobileAlarm = setMobileAlarm          ' Is mobile alarm set?
    End Sub

    Public Sub New(intBellDevice As Integer, intAlarmDevice As Integer, _
                   relayPort As String, verifying As Boolean, setMobileAlarm As Boolean, _
                   Optional intDefaultYear As Integer = 0, _
                   Optional intDefaultTerm As Integer = 0)


        intBellDeviceType = intBellDevice           ' Bell device selected
        intAlarmDeviceType = intAlarmDevice         ' Alarm device selected
        strRelayPort = relayPort                    ' Bell relay port
        blnVerifyingUser = verifying                ' Is user verifying
        blnSetMobileAlarm = setMobileAlarm          ' Is mobile alarm set?

        intDefaultTermYear = intDefaultYear
        intDefaultTermNo = intDefaultTerm

    End Sub

    Public ReadOnly Property ID() As Integer
        Get
            Return intID
        End Get
    End Property

    Public Property BellDeviceType() As Integer
        Get
            Return intBellDeviceType
        End Get
        Set(ByVal value As Integer)
            intBellDeviceType = value
        End Set
    End Property

    Public Property AlarmDeviceType() As Integer
        Get
            Return intAlarmDeviceType
        End Get
        Set(ByVal value As Integer)
            intAlarmDeviceType = value
        End Set
    End Property

    Public Property RelayPort() As String
        Get
            Return strRelayPort
        End Get
        Set(ByVal value As String)
            strRelayPort = value
        End Set
    End Property

    Public Property VerifyingUser() As Boolean
        Get
            Return blnVerifyingUser
        End Get
        Set(ByVal value As Boolean)
            blnVerifyingUser = value
        End Set
    End Property

    Public Property SetMobileAlarm() As Boolean
        Get
            Return blnSetMobileAlarm
        End Get
        Set(ByVal value As Boolean)
            blnSetMobileAlarm = value
        End Set
    End Property


    Public Property DefaultTermYear() As Integer
        Get
            Return intDefaultTermYear
        End Get
        Set(ByVal value As Integer)
            intDefaultTermYear = value
        End Set
    End Property

    Public Property DefaultTermNo() As Integer
        Get
            Return intDefaultTermNo
        End Get
        Set(ByVal value As Integer)
            intDefaultTermNo = value
        End Set
    End Property

End Class
