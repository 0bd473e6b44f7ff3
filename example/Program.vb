' The library's example: the scheduler's part, on the root folder given as the argument.
Module Program

    Sub Main(ByVal args As String())
        ' The root folder is the first argument; with none, args(0) throws
        ' IndexOutOfRangeException.
        Dim strRoot As String = args(0)

        Dim objLicence As New LicenseAndActivationInfo(strRoot, True)
        ' Reads the licence codes from the database record before the checks below; its Boolean
        ' result is dropped.
        objLicence.GetInitialCode()
        Console.WriteLine("Licence verified: " & objLicence.VerifyLicenseAndConfigureRegAndDb())
        Console.WriteLine("Purchased: " & objLicence.IsPurchased())
        Console.WriteLine("Leased: " & objLicence.IsLeased())
        Console.WriteLine("Free trial: " & objLicence.IsFreeTrial())
        Console.WriteLine("Licence statement: " & objLicence.GetLicenseStatement())
        Console.WriteLine("Remaining days: " & objLicence.TrialOrLeaseRemainingDays())

        Console.WriteLine("Hardware ids: " & New HardwareInfo().GetAndConvertIDs())

        Dim objLog As New MessageAndLog(strRoot, True)
        objLog.ManageSystemLogfiles(Today)
        ' A month's scheduler log sits under the root as Log Files\Scheduler Plus
        ' Log\SchedulerPlusLog-<month>-<year>.txt, for example SchedulerPlusLog-3-2026.txt for
        ' March 2026, as the tests' SchedulerLog builds it.
        Console.WriteLine("Log files of this month under " & strRoot)
    End Sub

End Module
