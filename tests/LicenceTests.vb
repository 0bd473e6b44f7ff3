Imports System.IO
Imports System.Net.NetworkInformation
Imports Microsoft.Win32
Imports Xunit

Public Class InitialCodeTests

    <Fact>
    Public Sub CheckDatabaseFindsTheFolderAndTheFileAccdbFirst()
        Dim strRoot As String = NewRoot()
        ' The object is built before any Database folder exists; the constructor may show boxes,
        ' so MakeClosingBoxes closes them.
        Dim objCode As InitialCode = MakeClosingBoxes(Function() New InitialCode(strRoot, True))
        Dim blnFound As Boolean = True
        ' With no Database folder, CheckDatabase shows exactly one box, returns False and writes
        ' the reason to this month's scheduler log.
        Assert.Equal(1, CloseBoxes(Sub() blnFound = objCode.CheckDatabase()))
        Assert.False(blnFound)
        Assert.Contains("Database folder", File.ReadAllText(SchedulerLog(strRoot, Today)))

        Directory.CreateDirectory(Path.Combine(strRoot, "Database"))
        ' The same object looks again on each call; with the folder but no file, the log names the
        ' missing database.
        Assert.Equal(1, CloseBoxes(Sub() blnFound = objCode.CheckDatabase()))
        Assert.False(blnFound)
        Assert.Contains("drameLio Database was not found", File.ReadAllText(SchedulerLog(strRoot, Today)))

        MakeDatabase(strRoot, "drameLioPlusDB.mdb")
        ' A file named drameLioPlusDB.mdb is accepted when no accdb file is there.
        Assert.True(objCode.CheckDatabase())
        Assert.True(objCode.RetrieveInitialCode())

        ' With both files the accdb one is read: here the mdb one is no database.
        File.WriteAllText(Path.Combine(strRoot, "Database", "drameLioPlusDB.mdb"), "not a database")
        ' Only the junk mdb file exists yet, so reading fails with one box.
        Assert.Equal(1, CloseBoxes(Sub() blnFound = objCode.RetrieveInitialCode()))
        Assert.False(blnFound)
        MakeDatabase(strRoot)
        ' With a good accdb beside the junk mdb, reading succeeds, which shows that the accdb file
        ' is opened first.
        Assert.True(objCode.RetrieveInitialCode())
    End Sub

    <Fact>
    Public Sub TheShippedRecordHasNoCodes()
        Dim strRoot As String = NewRoot()
        MakeDatabase(strRoot)
        Dim objCode As InitialCode = MakeClosingBoxes(Function() New InitialCode(strRoot, True))
        Assert.True(objCode.RetrieveInitialCode())
        ' VB's & turns Nothing into an empty string, so an empty join shows that each of the five
        ' codes is empty or Nothing.
        Assert.Equal("", objCode.DbActivationKey & objCode.TrialOrLeaseStartDateCode & objCode.TrialOrLeasePeriodcode & objCode.LicenseCode & objCode.LicenseStatement)
        Assert.Equal(CDate(Nothing), objCode.UpdateDate)
    End Sub

    <Fact>
    Public Sub SavedCodesAreReadBack()
        Dim strRoot As String = NewRoot()
        MakeDatabase(strRoot)
        Dim objCode As InitialCode = MakeClosingBoxes(Function() New InitialCode(strRoot, True))
        Assert.True(objCode.SaveNicNameAsKeyInDB("nic code"))
        Assert.True(objCode.SaveStartDateInDB("date code"))
        Assert.Equal("nic code", objCode.DbActivationKey)
        Assert.Equal("date code", objCode.TrialOrLeaseStartDateCode)
        Assert.Equal(Today, objCode.UpdateDate)

        ' A fresh object sees the saved codes without a call to RetrieveInitialCode, so the
        ' constructor itself reads the record.
        Dim objAgain As InitialCode = MakeClosingBoxes(Function() New InitialCode(strRoot, True))
        Assert.Equal("nic code", objAgain.DbActivationKey)
        Assert.Equal("date code", objAgain.TrialOrLeaseStartDateCode)
    End Sub

    <Fact>
    Public Sub SavingWithoutADatabaseFails()
        Dim strRoot As String = NewRoot()
        Dim objCode As InitialCode = MakeClosingBoxes(Function() New InitialCode(strRoot, True))
        Dim blnSaved As Boolean = True
        ' Without a database file, saving shows at least one box and returns False.
        Assert.True(CloseBoxes(Sub() blnSaved = objCode.SaveStartDateInDB("date code")) > 0)
        Assert.False(blnSaved)
    End Sub

End Class

Public Class LicenseAndActivationInfoTests

    <Fact>
    Public Sub TheShippedRecordIsRefused()
        Dim strRoot As String = NewRoot()
        MakeDatabase(strRoot)
        Dim objLicence As LicenseAndActivationInfo = MakeClosingBoxes(Function() New LicenseAndActivationInfo(strRoot, True))
        ' The record sets no period.
        Assert.False(objLicence.GetInitialCode())
        Dim blnVerified As Boolean = True
        Assert.Equal(1, CloseBoxes(Sub() blnVerified = objLicence.VerifyLicenseAndConfigureRegAndDb()))
        Assert.False(blnVerified)
        Assert.Contains("Invalid License - Error Code 121", File.ReadAllText(SchedulerLog(strRoot, Today)))
        ' A refused licence is not purchased, leased or on trial, has no statement or start date,
        ' and reports -1 remaining days.
        Assert.False(objLicence.IsPurchased())
        Assert.False(objLicence.IsLeased())
        Assert.False(objLicence.IsFreeTrial())
        Assert.Equal("", objLicence.GetLicenseStatement())
        Assert.Equal(CDate(Nothing), objLicence.GetTrialLeaseStartDate())
        Assert.Equal(-1, objLicence.TrialOrLeaseRemainingDays())
        ' NewRoot deleted the key, and the refused check created none.
        Assert.Null(Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia"))
    End Sub

    <Fact>
    Public Sub TrialDataGoesToTheRegistryAndTheRecord()
        Dim strRoot As String = NewRoot()
        MakeDatabase(strRoot)
        Dim objLicence As LicenseAndActivationInfo = MakeClosingBoxes(Function() New LicenseAndActivationInfo(strRoot, True))
        Dim dtStart As Date = Today.AddDays(-10)
        Assert.True(objLicence.SetTrialDataInRegAndDb(dtStart))

        Dim objEnDecrypt As New EnDecrypt()
        Dim objKey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Elmelia")
        ' The registry gets the version and the start date under the registry key, while the
        ' record keeps the date under the database key.
        Assert.Equal("v.5.1.2", objKey.GetValue("dotVersion"))
        Assert.Equal(dtStart, objEnDecrypt.DecryptDateText(CStr(objKey.GetValue("dotData")), True))
        Dim objRecord As New InitialCode(strRoot, True)
        Assert.Equal(dtStart, objEnDecrypt.DecryptDateText(objRecord.TrialOrLeaseStartDateCode, False))
        ' The first adapter's address, or the placeholder where it has none.
        Dim objNics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
        ' An address is expected only when more than one adapter is listed;
        ' PhysicalAddress.ToString gives the hex digits without separators, which is the text the
        ' key should decrypt to.
        Dim strNic As String = If(objNics.Length > 1, objNics(0).GetPhysicalAddress().ToString(), "")
        Assert.Equal(If(strNic = "", "Empty NIC", strNic), objEnDecrypt.DecryptActivationKey(objRecord.DbActivationKey))

        Assert.Equal(dtStart, objLicence.GetLeaseStartDateInDB())
        ' The start was ten days ago and -10 days remain, so no period days are added to the start
        ' from this record.
        Assert.Equal(-10, objLicence.LeaseOrTrialRemainingDays())
        objLicence.GetInitialCode()
        ' TrialOrLeaseRemainingDays agrees once GetInitialCode has reloaded the record, and with
        ' -10 days the expiry reminder is due.
        Assert.Equal(-10, objLicence.TrialOrLeaseRemainingDays())
        Assert.True(objLicence.TimeIsUpForTrialOrLeaseExpiryReminder)
        ' An address that is not this machine's is refused.
        Assert.False(objLicence.VerifyNicName("00DEADBEEF00"))
        ' Still no licence code, so still refused.
        Assert.Equal(1, CloseBoxes(Sub() Assert.False(objLicence.VerifyLicenseAndConfigureRegAndDb())))
    End Sub

    <Fact>
    Public Sub ActivationKeysAreRefused()
        Dim strRoot As String = NewRoot()
        MakeDatabase(strRoot)
        Dim objLicence As LicenseAndActivationInfo = MakeClosingBoxes(Function() New LicenseAndActivationInfo(strRoot, True))
        Dim blnValid As Boolean = True
        ' Without arguments, validation shows one box and fails.
        Assert.Equal(1, CloseBoxes(Sub() blnValid = objLicence.ValidateActivationKey()))
        Assert.False(blnValid)
        ' A key encrypted in the proper way but for the wrong text is still refused.
        Assert.False(objLicence.ValidateActivationKey(New EnDecrypt().EncryptActivationKey("WRONG KEY"), True))
    End Sub

End Class

Public Class HardwareInfoTests

    <Fact>
    Public Sub SerialNumberIsTheReversedProcessorIdBetweenEAndF()
        ' The serial number is upper-case hex with E in front and F at the end.
        Assert.Matches("^E[0-9A-F]+F$", New HardwareInfo().GetSerialNumber)
    End Sub

    <Fact>
    Public Sub IdsHashToTheSame32HexDigitsEachTime()
        Dim objHardware As New HardwareInfo()
        Dim strIds As String = ""
        ' Converting the hardware IDs shows no box and gives 32 upper-case hex digits.
        Assert.Equal(0, CloseBoxes(Sub() strIds = objHardware.GetAndConvertIDs()))
        Assert.Matches("^[0-9A-F]{32}$", strIds)
        ' A second HardwareInfo gives the same text, so the result does not change between
        ' instances.
        Assert.Equal(strIds, New HardwareInfo().GetAndConvertIDs())
        Dim strCpuAndMac As String = objHardware.GetAndConvertProcessorIdAndMACAddress()
        Assert.Matches("^[0-9A-F]{32}$", strCpuAndMac)
        Assert.Equal(strCpuAndMac, objHardware.GetAndConvertProcessorIdAndMACAddress())
    End Sub

    <Fact>
    Public Sub AWrongActivationKeyIsRefused()
        Dim objHardware As New HardwareInfo()
        ' Appending one digit to the true serial number makes its key invalid.
        Assert.False(objHardware.ValidateActivationKey(New EnDecrypt().EncryptActivationKey(objHardware.GetSerialNumber & "0")))
    End Sub

End Class
