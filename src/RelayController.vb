' Gathers the constants and native declarations for a USB relay board. These include the Windows
' message numbers the DLL sends, the device-detect codes, and integer command and reply codes. The
' Declare statements bind by name to functions in EasyUSB_dll.dll, which must be found at run
' time. They are Private, so only code inside this class can call them.
Imports System.Windows.Forms

Public Class RelayController
    'Declare a constants
    Public Const WM_COPYDATA As Integer = &H4A
    Public Const WM_USER As Integer = &H400
    ''' <summary>
    ''' WM_USER is the start of the private message range, so this value and the next resolve to
    ''' 1124 and 1125.
    ''' </summary>
    Public Const WM_EASYUSB_INT As Integer = WM_USER + 100
    Public Const WM_EASYUSB_DEVICE_DETECT As Integer = WM_USER + 101
    'DEVICE_DETECT using wParam
    Public Const EasyUSB_DEVICE_ARRIVAL As Integer = 3
    ''' <summary>
    ''' Each alias shares its value, so a wParam of 3 matches both arrival names and 0 matches both
    ''' removal names.
    ''' </summary>
    Public Const USB_Relay_Plug_In As Integer = EasyUSB_DEVICE_ARRIVAL  'rename
    Public Const EasyUSB_DEVICE_REMOVE As Integer = 0
    Public Const USB_Relay_Plug_Out As Integer = EasyUSB_DEVICE_REMOVE  'rename

    '===============================================================================
    'Description: Library Apply
    '===============================================================================

    'Library Apply
    Private Declare Function EasyUSB_OpenDevice Lib "EasyUSB_dll.dll" (ByVal a As Integer) As Integer

    Private Declare Sub EasyUSB_CloseDevice Lib "EasyUSB_dll.dll" ()

    Private Declare Sub EasyUSB_Set_DetectInsert Lib "EasyUSB_dll.dll" ()

    Private Declare Sub EasyUSB_Cancel_DetectInsert Lib "EasyUSB_dll.dll" ()

    '// 设置8 个的LED
    Private Declare Sub EasyUSB_Set8LED Lib "EasyUSB_dll.dll" (ByVal a As Byte)

    Private Declare Function EasyUSB_GetInput Lib "EasyUSB_dll.dll" () As Byte

    '// 当有设备插入或移出计算机时由DLL发送到
    '// 该函数必须被应用程序定义, 当检测插入消息开启
    Private Declare Function OnEasyUSB_DeviceDetect Lib "EasyUSB_dll.dll" () As Byte

    '// 当按键按下抬起时由DLL发送到该函数必须被应用程序定义
    Private Declare Function OnEasyUSB_ExtInt Lib "EasyUSB_dll.dll" () As Byte

    ' The DLL Apply Layer

    ' The PID open
    Private intCurrentRelay As Integer

    ' The LED's
    Private LED As Byte

    ' The key is pressed
    Private Key As Byte

    ' The input key
    Private Mask As Object

    ' The key value
    Private KeyLast As Byte

    Public Const gcstrInstructor1 As String = "11"

    'Conf
    Public Const gcintRequestStatus As Integer = 0
    Public Const gcintUpdateBellSettings As Integer = 1
    Public Const gcintStartRinging As Integer = 2
    Public Const gcintStopRinging As Integer = 3
    Public Const gcintPauseOperation As Integer = 4
    Public Const gcintResumeOperation As Integer = 5
    Public Const gcintTerminateProgram As Integer = 6

    'Return
    Public Const gcintBellIsWorking As Integer = 10
    Public Const gcintBellSettingsUpdated As Integer = 11
    Public Const gcintBellStarted As Integer = 12
    Public Const gcintBellStoped As Integer = 13
    Public Const gcintBellPaused As Integer = 14
    Public Const gcintBellResumed As Integer = 15
    Public Const gcintOperationIsTerminating As Integer = 16
    Public Const gcintOperationIsStandby As Integer = 17
    Public Const gcintNoDatabaseConnection As Integer = 18
    Public Const gcintNoBellDeviceConnection As Integer = 19
    Public Const gcintUpdateBellSettingsFailed As Integer = 20

End Class
