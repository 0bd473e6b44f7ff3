' A stand-in for WMI (System.Management), which Mono does not implement: only the members that
' HardwareInfo calls. It answers four classes from this machine: Win32_Processor (ProcessorId, from
' the first processor's identifying fields in /proc/cpuinfo), Win32_NetworkAdapterConfiguration
' (IPEnabled and MacAddress, from System.Net.NetworkInformation), Win32_LogicalDisk (the one disk
' "C:", with the UUID of the root filesystem as VolumeSerialNumber) and Win32_BaseBoard
' (SerialNumber, from /sys/class/dmi/id/board_serial). What Linux does not show is an empty string.
Imports System.Net.NetworkInformation

Namespace System.Management

    Public Class SelectQuery
        Friend ReadOnly ClassName As String

        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly objQuery As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            objQuery = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return ManagementClass.Instances(objQuery.ClassName)
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementClass
        Private ReadOnly strClassName As String

        Public Sub New(ByVal path As String)
            strClassName = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return Instances(strClassName)
        End Function

        Friend Shared Function Instances(ByVal strClassName As String) As ManagementObjectCollection
            Dim objInstances As New ManagementObjectCollection()
            ' An unknown class name gives an empty collection here, while WMI throws a
            ' ManagementException for an invalid class.
            Select Case strClassName.ToLowerInvariant()
                Case "win32_processor"
                    objInstances.Add(New ManagementObject("ProcessorId", ProcessorId()))
                Case "win32_networkadapterconfiguration"
                    ' WMI lists no software loopback adapter, and gives no MacAddress where there is none.
                    For Each objNic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                        If objNic.NetworkInterfaceType <> NetworkInterfaceType.Loopback Then
                            Dim bytAddress As Byte() = objNic.GetPhysicalAddress().GetAddressBytes()
                            Dim blnIPEnabled As Boolean = objNic.OperationalStatus = OperationalStatus.Up AndAlso
                                objNic.GetIPProperties().UnicastAddresses.Count > 0
                            objInstances.Add(New ManagementObject("IPEnabled", blnIPEnabled, "MacAddress",
                                If(bytAddress.Length = 0, Nothing, BitConverter.ToString(bytAddress).Replace("-", ":"))))
                        End If
                    Next
                Case "win32_logicaldisk"
                    objInstances.Add(New ManagementObject("DeviceID", "C:", "VolumeSerialNumber", RootVolumeId()))
                Case "win32_baseboard"
                    objInstances.Add(New ManagementObject("SerialNumber", ReadLinuxFile("/sys/class/dmi/id/board_serial")))
            End Select
            Return objInstances
        End Function

        ''' <summary>
        ''' The identifying fields of the first processor in /proc/cpuinfo, x86's or Arm's, each in
        ''' hexadecimal upper case as WMI writes ProcessorId.
        ''' </summary>
        Private Shared Function ProcessorId() As String
            Dim strFields As String() = {"cpu family", "model", "stepping", "CPU implementer", "CPU architecture", "CPU variant", "CPU part", "CPU revision"}
            Dim strId As String = ""
            For Each strLine As String In ReadLinuxFile("/proc/cpuinfo").Split(ControlChars.Lf)
                If strLine.Trim() = "" AndAlso strId <> "" Then Exit For
                Dim intColon As Integer = strLine.IndexOf(":"c)
                If intColon > 0 AndAlso Array.IndexOf(strFields, strLine.Substring(0, intColon).Trim()) >= 0 Then
                    Dim strValue As String = strLine.Substring(intColon + 1).Trim()
                    Dim lngValue As Long
                    If strValue.StartsWith("0x") Then
                        strId &= strValue.Substring(2).ToUpperInvariant()
                    ElseIf Long.TryParse(strValue, lngValue) Then
                        strId &= lngValue.ToString("X")
                    End If
                End If
            Next
            Return strId
        End Function

        Private Shared Function RootVolumeId() As String
            Try
                Dim objStart As New Diagnostics.ProcessStartInfo("findmnt", "-n -o UUID /")
                objStart.UseShellExecute = False
                objStart.RedirectStandardOutput = True
                Using objFindmnt As Diagnostics.Process = Diagnostics.Process.Start(objStart)
                    Dim strUuid As String = objFindmnt.StandardOutput.ReadToEnd().Trim()
                    objFindmnt.WaitForExit()
                    Return strUuid
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Private Shared Function ReadLinuxFile(ByVal strPath As String) As String
            If IO.File.Exists(strPath) Then
                Return IO.File.ReadAllText(strPath).Trim()
            End If
            Return ""
        End Function
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly strPath As String
        Private objProperties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal ParamArray objNamesAndValues As Object())
            For i As Integer = 0 To objNamesAndValues.Length - 1 Step 2
                objProperties(CStr(objNamesAndValues(i))) = objNamesAndValues(i + 1)
            Next
        End Sub

        ''' <summary>
        ''' A path such as win32_logicaldisk.deviceid="C:": Get reads the instance it names.
        ''' </summary>
        Public Sub New(ByVal path As String)
            strPath = path
        End Sub

        Public Sub [Get]()
            Dim strParts As String() = strPath.Split("."c, "="c)
            For Each objInstance As ManagementObject In ManagementClass.Instances(strParts(0))
                If String.Equals(CStr(objInstance(strParts(1))), strParts(2).Trim(""""c), StringComparison.OrdinalIgnoreCase) Then
                    objProperties = objInstance.objProperties
                    Return
                End If
            Next
            ' A missing instance throws InvalidOperationException here, where WMI's Get throws a
            ' ManagementException with the status NotFound.
            Throw New InvalidOperationException("Not found: " & strPath)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                ' A property the instance lacks throws KeyNotFoundException from the dictionary
                ' here, where WMI throws a ManagementException.
                Return objProperties(propertyName)
            End Get
        End Property

        ''' <summary>
        ''' Dispose does nothing here, while the library's Dispose releases the underlying WMI
        ''' object.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
