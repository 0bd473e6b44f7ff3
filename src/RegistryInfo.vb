' Wraps access to the Elmelia key under HKEY_LOCAL_MACHINE\SOFTWARE. The public checks and setters
' funnel into CheckRegistryValue, GetRegistryValue and SetEntryNameAndValue, and most of them
' first call GetRegAccessPermission to assert a RegistryPermission for that key. Writes need the
' key to exist, so CreateElmeliaSubKeyInReg must run before SetLicenseVersionCodeInReg or
' SetStartDateCodeInReg. Otherwise SetEntryNameAndValue shows Error Code 103 and returns False.
' DeleteRegistryKey is the one method that works under HKEY_CURRENT_USER instead.
Option Strict On

Imports Microsoft.Win32
Imports System.Security.Permissions
Imports System.Security.AccessControl
Imports System.Windows.Forms

''' <summary>
''' Reads and writes the dotVersion (licence code) and dotData (start-date code) values under
''' HKEY_LOCAL_MACHINE\SOFTWARE\Elmelia. Most failures show a numbered message and return False or
''' "" instead of throwing.
''' </summary>
Public Class RegistryInfo
    Private objEnDecrypt As EnDecrypt
    Private objHardwareInfo As HardwareInfo

    Private strVersionEntryFullPath As String
    Private strStartDateEntryFullPath As String

    ''' <summary>
    ''' If building the helpers throws, Exception Code 1 is shown and the remaining assignments are
    ''' skipped.
    ''' </summary>
    Public Sub New()
        Try
            objEnDecrypt = New EnDecrypt
            objHardwareInfo = New HardwareInfo
            strVersionEntryFullPath = "HKEY_LOCAL_MACHINE\SOFTWARE\Elmelia\" & "dotVersion"
            strStartDateEntryFullPath = "HKEY_LOCAL_MACHINE\SOFTWARE\Elmelia\" & "dotData"
        Catch exp As Exception
            MsgBox("Exception Code 1: " & exp.Message)
        End Try
    End Sub

    Public Function LicenceCodeValueExist() As Boolean
        Return CheckRegistryValue("dotVersion")
    End Function

    Public Function StartDateValueExist() As Boolean
        Return CheckRegistryValue("dotData")
    End Function

    Public Function GetLicenseCodeInReg() As String
        Return GetRegistryValue("dotVersion")
    End Function

    ''' <summary>
    ''' Opens the key itself and closes it after GetRegistryValue, which opens its own handle. When
    ''' the key is missing, GetRegistryValue shows its Code 2 message, and then Close on Nothing
    ''' fails too. Code 9 is therefore also shown, and the method returns "".
    ''' </summary>
    Public Function GetStartDateCodeInReg() As String
        Dim strGetIt As String = ""
        Try
            If GetRegAccessPermission() Then
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia", False)
                strGetIt = GetRegistryValue("dotData")
                regKey.Close()
            End If
        Catch exp As Exception
            MessageBox.Show("Exception Code 9: " & exp.Message)
            Return strGetIt
        End Try
        Return strGetIt
    End Function

    ''' <summary>
    ''' Assert lets this code use the key even when its callers lack that permission under code
    ''' access security. True only means that Assert did not throw. It says nothing about whether
    ''' the key exists or whether Windows grants access.
    ''' </summary>
    Private Function GetRegAccessPermission() As Boolean
        Dim blnGetIt As Boolean = False
        Try
            Dim myRegistryPermission As New RegistryPermission(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\SOFTWARE\Elmelia")
            myRegistryPermission.Assert()
            blnGetIt = True
        Catch exp As Exception
            MsgBox("Exception Code 65: " & exp.Message)
            Return blnGetIt
        End Try
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Opens the key read-only. A missing key gives Nothing and so False, and a failed assert also
    ''' gives False.
    ''' </summary>
    Public Function ElmeliaSubKeyExist() As Boolean
        Dim blnGetIt As Boolean = False
        If GetRegAccessPermission() Then
            Dim regKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia")
            If Not (regKey Is Nothing) Then
                blnGetIt = True
            End If
        End If
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Returns True at once when the key already exists. Opening SOFTWARE for writing and calling
    ''' CreateSubKey sit outside any Try, so exceptions there, such as missing rights to
    ''' HKEY_LOCAL_MACHINE, reach the caller.
    ''' </summary>
    Public Function CreateElmeliaSubKeyInReg() As Boolean
        Dim blnGetIt As Boolean = False
        If GetRegAccessPermission() Then
            If Not ElmeliaSubKeyExist() Then
                Try
                    Dim myRegistryPermission As New RegistryPermission(RegistryPermissionAccess.AllAccess, "HKEY_LOCAL_MACHINE\SOFTWARE\Elmelia")
                    myRegistryPermission.Assert()
                    blnGetIt = True
                Catch exp As Exception
                    MsgBox("Exception Code 65: " & exp.Message)
                    Return blnGetIt
                End Try

                Dim objRegKey As RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                Dim objParentRegKey As RegistryKey = objRegKey.CreateSubKey("Elmelia")

                If Not objParentRegKey Is Nothing Then
                    blnGetIt = True
                End If
            Else
                blnGetIt = True
            End If
        End If
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Returns True only when the key exists and the named value is present. GetValue returns
    ''' Nothing for an absent value, while an empty string still counts as present.
    ''' </summary>
    Public Function CheckRegistryValue(ByVal strEntryName As String) As Boolean
        Dim blnGetIt As Boolean = False
        Try
            If GetRegAccessPermission() Then
                Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia", False)
                If Not IsNothing(regKey) Then
                    If Not IsNothing(regKey.GetValue(strEntryName)) Then
                        blnGetIt = True
                    End If
                End If
            End If
        Catch exp As Exception
            MsgBox("Exception Code 2: " & exp.Message)
            Return blnGetIt
        End Try
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Returns "" when the value is absent. A missing Elmelia key ends in the catch, which shows
    ''' Exception Code 2 and returns "".
    ''' </summary>
    Public Function GetRegistryValue(ByVal strEntryName As String) As String
        Dim strGetIt As String = ""
        Try
            Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia", False)
            If Not (IsNothing(regKey.GetValue(strEntryName))) Then
                ' Convert.ToString turns values that are not strings, such as a DWORD, into text.
                strGetIt = Convert.ToString(regKey.GetValue(strEntryName))
            End If
        Catch exp As Exception
            MsgBox("Exception Code 2: " & exp.Message)
            Return strGetIt
        End Try
        Return strGetIt
    End Function

    ''' <summary>
    ''' The checks run in order, each failure with its own code: 104 when the assert fails, 103 when
    ''' the key is missing, 105 when the key will not open for writing, and Exception Code 54 when
    ''' anything throws. SetValue with a String stores a text value and replaces any old one.
    ''' </summary>
    Private Function SetEntryNameAndValue(ByVal strEntryName As String, ByVal strValue As String) As Boolean
        Dim blnGetIt As Boolean = False
        Try
            If GetRegAccessPermission() Then
                If ElmeliaSubKeyExist() Then
                    Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia", True)
                    If IsNothing(regKey) Then
                        MsgBox("Error Code 105")
                    Else
                        regKey.SetValue(strEntryName, strValue)
                        regKey.Close()
                        blnGetIt = True
                    End If
                Else
                    MessageBox.Show("Error Code 103")
                End If
            Else
                MsgBox("Error Code 104")
            End If
        Catch exp As Exception
            MsgBox("Exception Code 54: " & exp.Message)
            Return False
        End Try
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Returns the helper's result. The helper already shows its own messages when it fails.
    ''' </summary>
    Public Function SetLicenseVersionCodeInReg(ByVal strLicenseCode As String) As Boolean
        Dim blnGetIt As Boolean = False

        Try
            If SetEntryNameAndValue("dotVersion", strLicenseCode) Then
                blnGetIt = True
            End If
        Catch exp As Exception
            MessageBox.Show("Exception Code 4: " & exp.Message)
            Return False
        End Try
        Return blnGetIt
    End Function

    Public Function SetStartDateCodeInReg(ByVal strStartDateCode As String) As Boolean
        Dim blnGetIt As Boolean = False

        Try
            If SetEntryNameAndValue("dotData", strStartDateCode) Then
                blnGetIt = True
            End If
        Catch exp As Exception
            MessageBox.Show("Exception Code 5: " & exp.Message)
            Return False
        End Try
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Works under HKEY_CURRENT_USER, not the Elmelia key. DeleteSubKey throws when the subkey has
    ''' subkeys of its own or is missing, and with no Try here the exception reaches the caller.
    ''' </summary>
    Public Sub DeleteRegistryKey(ByVal strKey As String)
        Dim regkey As RegistryKey
        regkey = My.Computer.Registry.CurrentUser
        regkey.DeleteSubKey(strKey)
    End Sub

End Class
