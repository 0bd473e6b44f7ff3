Imports System.IO
Imports Xunit

Public Class MessageAndLogTests

    <Fact>
    Public Sub ModelessDisplayAndLogWritesToTheLogOfItsProgram()
        Dim strRoot As String = NewRoot()
        ' Built with the root and True, this instance is expected to write to the scheduler log
        ' under strRoot.
        Dim objScheduler As New MessageAndLog(strRoot, True)
        Assert.Equal(1, CloseBoxes(Sub() objScheduler.ModelessDisplayAndLog("scheduler line")))
        ' Built without a root, yet its line is expected under strRoot in the controller log, so
        ' the controller log location does not come from this constructor.
        Dim objController As New MessageAndLog(False)
        Assert.Equal(1, CloseBoxes(Sub() objController.ModelessDisplayAndLog("controller line")))

        ' The month is not zero padded, so June 2026 gives ControllerPlusLog-6-2026.txt, as in the
        ' second test.
        Dim strController As String = Path.Combine(strRoot, "Log Files", "Controller Plus Log", "ControllerPlusLog-" & Today.Month & "-" & Today.Year & ".txt")
        ' Each logged line must begin with the message followed by " - ".
        Assert.StartsWith("scheduler line - ", File.ReadAllText(SchedulerLog(strRoot, Today)))
        Assert.StartsWith("controller line - ", File.ReadAllText(strController))
        ' Confirms the two instances wrote to separate files.
        Assert.DoesNotContain("controller", File.ReadAllText(SchedulerLog(strRoot, Today)))
    End Sub

    <Fact>
    Public Sub ManageSystemLogfilesMakesTheMonthsFilesAndRemovesOnesOverAYearOld()
        Dim strRoot As String = NewRoot()
        Dim objLog As New MessageAndLog(strRoot, True)
        ' The Alarm Log folder must already exist after construction, or the WriteAllText calls
        ' below would throw.
        Dim strFolder As String = Path.Combine(strRoot, "Log Files", "Alarm Log")
        Dim strOld As String = Path.Combine(strFolder, "old.txt")
        Dim strNewer As String = Path.Combine(strFolder, "newer.txt")
        File.WriteAllText(strOld, "")
        File.WriteAllText(strNewer, "")
        ' Against 15 June 2026, the May 2025 file must be removed and the June 2025 file kept, so
        ' the cutoff falls between these two dates.
        File.SetLastWriteTime(strOld, New Date(2025, 5, 10))
        File.SetLastWriteTime(strNewer, New Date(2025, 6, 10))

        ' The date is passed in, so the expected file names do not depend on today.
        objLog.ManageSystemLogfiles(New Date(2026, 6, 15))

        Assert.True(File.Exists(SchedulerLog(strRoot, New Date(2026, 6, 1))))
        Assert.True(File.Exists(Path.Combine(strRoot, "Log Files", "Controller Plus Log", "ControllerPlusLog-6-2026.txt")))
        Assert.True(File.Exists(Path.Combine(strFolder, "AlarmLog-6-2026.txt")))
        Assert.False(File.Exists(strOld))
        Assert.True(File.Exists(strNewer))
    End Sub

End Class

Public Class RegistryInfoTests

    <Fact>
    Public Sub ElmeliaKeyIsCreatedAndItsValuesSetAndRead()
        NewRoot()
        Dim objRegistry As New RegistryInfo()
        Assert.False(objRegistry.ElmeliaSubKeyExist())
        Assert.False(objRegistry.LicenceCodeValueExist())
        Dim blnSet As Boolean = True
        ' Values are not written before the key exists.
        Assert.Equal(1, CloseBoxes(Sub() blnSet = objRegistry.SetStartDateCodeInReg("code")))
        Assert.False(blnSet)

        ' The values written below depend on this key existing.
        Assert.True(objRegistry.CreateElmeliaSubKeyInReg())
        Assert.True(objRegistry.ElmeliaSubKeyExist())
        Assert.False(objRegistry.StartDateValueExist())
        Assert.True(objRegistry.SetLicenseVersionCodeInReg("v.5.1.2"))
        Assert.True(objRegistry.SetStartDateCodeInReg("start code"))
        Assert.True(objRegistry.LicenceCodeValueExist())
        Assert.True(objRegistry.StartDateValueExist())
        ' Reads back the value that SetLicenseVersionCodeInReg wrote.
        Assert.Equal("v.5.1.2", objRegistry.GetLicenseCodeInReg())
        Assert.Equal("start code", objRegistry.GetStartDateCodeInReg())
        ' Calling again on an existing key still returns True.
        Assert.True(objRegistry.CreateElmeliaSubKeyInReg())
    End Sub

    <Fact>
    Public Sub MissingKeyReadsAsEmpty()
        NewRoot()
        Dim objRegistry As New RegistryInfo()
        Dim strValue As String = "x"
        ' Reading from a missing key must return the empty string, replacing "x".
        Assert.True(CloseBoxes(Sub() strValue = objRegistry.GetStartDateCodeInReg()) > 0)
        Assert.Equal("", strValue)
        Assert.False(objRegistry.CheckRegistryValue("dotData"))
    End Sub

End Class
