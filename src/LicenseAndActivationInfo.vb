' Decides whether the program may run under its license by combining values read through
' InitialCode from the database, values kept in the registry through RegistryInfo, the host's
' hardware serial number and network adapter addresses, all passed through EnDecrypt. The
' constructor builds every helper, and GetInitialCode must run before TrialOrLeaseRemainingDays,
' which reads the capped allowed-days field that GetInitialCode fills.
' VerifyLicenseAndConfigureRegAndDb is the main check: it sorts the license by its decrypted code,
' counts remaining days and, on a first run, writes the start date to registry and database and
' binds the database activation key to an adapter address. Most methods catch exceptions, show
' them in a message box with a numbered code and return False, -1 or an empty value instead of
' throwing.
Imports System.Windows.Forms

Public Class LicenseAndActivationInfo
    Private intRemainingDays As Integer = 0
    ''' <summary>
    ''' Allowed length in days of the trial or lease, decrypted from the database period code by
    ''' GetInitialCode and capped at 375; it stays 0 until that call succeeds, so
    ''' TrialOrLeaseRemainingDays gives zero or a negative count before it.
    ''' </summary>
    Private intTrialOrLeaseAllowedDays As Integer
    Private objMessageAndLog As MessageAndLog
    Private objInitialCode As InitialCode
    Private objRegistryInfo As RegistryInfo
    Private objHardwareInfo As HardwareInfo
    Private objEnDecrypt As EnDecrypt

    ''' <summary>
    ''' strDbPath and blnIsSchdlr go to InitialCode, and blnIsSchdlr also goes to MessageAndLog; if
    ''' a helper constructor throws, the error is only shown and the fields after the failing one
    ''' stay Nothing.
    ''' </summary>
    Public Sub New(strDbPath As String, Optional blnIsSchdlr As Boolean = False)
        Try
            objMessageAndLog = New MessageAndLog(blnIsSchdlr)
            objInitialCode = New InitialCode(strDbPath, blnIsSchdlr)
            objRegistryInfo = New RegistryInfo()
            objHardwareInfo = New HardwareInfo()
            objEnDecrypt = New EnDecrypt()
        Catch ex As Exception
            MessageBox.Show("Exception Code 30: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns False only when retrieval succeeds but the period code is empty, or on an exception;
    ''' when RetrieveInitialCode itself reports False the method still returns True and leaves the
    ''' allowed days unchanged.
    ''' </summary>
    Public Function GetInitialCode() As Boolean
        Try
            If objInitialCode.RetrieveInitialCode Then
                Dim trialPeriodcode As String = objInitialCode.TrialOrLeasePeriodcode
                If String.IsNullOrEmpty(trialPeriodcode) Then
                    Return False
                Else
                    intTrialOrLeaseAllowedDays = objEnDecrypt.DecryptPeriodNumberText(trialPeriodcode)
                    ' Caps the decrypted period, e.g. 400 becomes 375 while 365 is kept as is.
                    If intTrialOrLeaseAllowedDays > 375 Then
                        intTrialOrLeaseAllowedDays = 375
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show("Exception Code 31: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the physical address text of the first non-Nothing adapter in the list, or an empty
    ''' string when the list holds one adapter or fewer or an error occurs;
    ''' UpdateActivationKeyWithNicNameInDb stores this value.
    ''' </summary>
    Private Function GetHostNicName() As String
        Dim strNic As String = ""
        Try
            Dim nics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            If Not IsNothing(nics) AndAlso nics.Length > 1 Then
                ' check only the first NIC
                For i = 0 To nics.Length - 1
                    If Not IsNothing(nics(i)) Then
                        strNic = nics(i).GetPhysicalAddress().ToString()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 42: " & ex.Message)
        End Try
        Return strNic
    End Function

    ''' <summary>
    ''' strDbNicName must already be decrypted by the caller; it is matched against every adapter
    ''' address with String.Compare, which is case-sensitive, and the loop stops at the first match.
    ''' </summary>
    Public Function VerifyNicName(strDbNicName As String) As Boolean
        Dim blnValid As Boolean = False
        Dim strNic As String = ""
        Try
            Dim nics As Net.NetworkInformation.NetworkInterface() = Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            If nics.Length > 1 Then
                For i = 0 To nics.Length - 1
                    If Not IsNothing(nics(i)) Then
                        strNic = nics(i).GetPhysicalAddress().ToString()
                        If String.Compare(strDbNicName, strNic) = 0 Then
                            blnValid = True
                            Exit For
                        End If
                    End If
                Next
            End If

            ' strNic holds the last address examined, so this runs when no adapter was scanned or
            ' the last one had no address; it accepts the "Empty NIC" marker that
            ' UpdateActivationKeyWithNicNameInDb saves when GetHostNicName finds nothing.
            If String.IsNullOrEmpty(strNic) Then
                If String.Compare(strDbNicName, "Empty NIC") = 0 Then
                    blnValid = True
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Exception Code 43: " & ex.Message)
        End Try
        Return blnValid
    End Function

    ''' <summary>
    ''' Binds the database activation key to this host: the adapter address, or the "Empty NIC"
    ''' marker when none is found, is encrypted and saved, and VerifyNicName later matches the
    ''' decrypted value against the adapters. Returns the save result, or False on exception.
    ''' </summary>
    Public Function UpdateActivationKeyWithNicNameInDb() As Boolean
        Dim blnValid As Boolean = False
        Try
            Dim strNicName As String = GetHostNicName()
            If String.IsNullOrEmpty(strNicName) Then
                strNicName = "Empty NIC"
            End If
            strNicName = objEnDecrypt.EncryptActivationKey(strNicName)
            blnValid = objInitialCode.SaveNicNameAsKeyInDB(strNicName)
        Catch ex As Exception
            MessageBox.Show("Exception Code 8: " & ex.Message)
        End Try
        Return blnValid
    End Function

    ''' <summary>
    ''' Purchased needs both the decrypted license code to equal the purchase text and the decrypted
    ''' statement to differ from the limited-period trial text.
    ''' </summary>
    Public Function IsPurchased() As Boolean
        Dim blnReturn As Boolean = False
        If objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseCode, False) = "drameLio Plus for Purchase" AndAlso _
           objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseStatement, False) <> "Trial for a limited period" Then
            blnReturn = True
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' True only when the decrypted license code equals the free-trial text; unlike IsPurchased,
    ''' the statement is not checked.
    ''' </summary>
    Public Function IsFreeTrial() As Boolean
        Dim blnReturn As Boolean = False
        If objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseCode, False) = "drameLio Plus Free Trial" Then
            blnReturn = True
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' True only when the decrypted license code equals the lease text; the statement is not
    ''' checked.
    ''' </summary>
    Public Function IsLeased() As Boolean
        Dim blnReturn As Boolean = False
        If objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseCode, False) = "drameLio Plus for Lease" Then
            blnReturn = True
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' True at 20 or fewer days, which includes the -1 that TrialOrLeaseRemainingDays returns for a
    ''' missing start date, so an absent date also triggers the reminder.
    ''' </summary>
    Public ReadOnly Property TimeIsUpForTrialOrLeaseExpiryReminder() As Boolean
        Get
            If TrialOrLeaseRemainingDays() <= 20 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Remaining days are the allowed days kept by GetInitialCode minus whole days from the
    ''' decrypted start date to today; e.g. 30 allowed with a start 25 days ago gives 5, and 40 days
    ''' ago gives -10. Returns -1 when the start code is empty or decrypts to Date.MinValue, and 0
    ''' when an exception comes before a count is made.
    ''' </summary>
    Public Function TrialOrLeaseRemainingDays() As Integer
        Dim intResidueDays As Integer = 0
        Try
            Dim strStartDate As String = objInitialCode.TrialOrLeaseStartDateCode
            If Not String.IsNullOrEmpty(strStartDate) Then
                Dim dateStartDate As Date = objEnDecrypt.DecryptDateText(strStartDate, False)
                ' CDate(Nothing) is Date.MinValue, which this comparison treats as the no-date
                ' result of decryption.
                If dateStartDate <> CDate(Nothing) Then
                    intResidueDays = intTrialOrLeaseAllowedDays - (Today.Date.Subtract(dateStartDate).Days)
                Else
                    intResidueDays = -1
                End If
            Else
                intResidueDays = -1
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 32: " & ex.Message)
            Return intResidueDays
        End Try
        Return intResidueDays
    End Function

    ''' <summary>
    ''' Decrypts the license code with DecryptStatementCode and parses it only when IsDate accepts
    ''' the text; otherwise, or when the code is empty, returns Date.MinValue. Date.Parse follows
    ''' the current culture when reading the text.
    ''' </summary>
    Public Function GetTrialLeaseStartDate() As Date
        Dim strLicenseCode As String = ""
        Dim dateLeaseStart As Date = CDate(Nothing)
        Try
            strLicenseCode = objInitialCode.LicenseCode
            If Not String.IsNullOrEmpty(strLicenseCode) Then
                Dim strStartDate As String = objEnDecrypt.DecryptStatementCode(strLicenseCode)
                If IsDate(strStartDate) Then
                    dateLeaseStart = Date.Parse(strStartDate)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 33: " & ex.Message)
            Return dateLeaseStart
        End Try
        Return dateLeaseStart
    End Function

    ''' <summary>
    ''' Returns the decrypted statement, or the stored value unchanged when it is Nothing or empty;
    ''' if decryption throws, the value returned is the one assigned before the failure.
    ''' </summary>
    Public Function GetLicenseStatement() As String
        Dim strLicenseStatement As String = ""
        Try
            strLicenseStatement = objInitialCode.LicenseStatement
            If Not String.IsNullOrEmpty(strLicenseStatement) Then
                strLicenseStatement = objEnDecrypt.DecryptStatementCode(strLicenseStatement)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 34: " & ex.Message)
            Return strLicenseStatement
        End Try
        Return strLicenseStatement
    End Function

    ''' <summary>
    ''' With blnInput the given strActivationKey is checked, otherwise the database key, and an
    ''' empty database key shows an error and returns False. The decrypted key must equal
    ''' HardwareInfo.GetSerialNumber exactly; an empty decryption or empty serial leaves the result
    ''' False.
    ''' </summary>
    Public Function ValidateActivationKey(Optional strActivationKey As String = "", Optional blnInput As Boolean = False) As Boolean
        Dim blnValid As Boolean = False
        ' 1. get the serial number of the host
        ' 2. get the activation key from DB - A
        ' 3. if A is not empty, decrypt it to get B. Otherwise, return False. 
        ' 4. Compare B and C. if it is True, return True
        Dim strHardwareSn As String = ""    ' default 
        Dim strDbAtvtnKey As String = ""
        Try
            If blnInput Then
                strDbAtvtnKey = strActivationKey
            Else
                strDbAtvtnKey = objInitialCode.DbActivationKey
                If String.IsNullOrEmpty(strDbAtvtnKey) Then
                    MessageBox.Show("ValidateActivationKey() Error: Activation Key is empty.")
                    Return blnValid
                End If
            End If

            Dim strDecryptedAtvtnKey As String = objEnDecrypt.DecryptActivationKey(strDbAtvtnKey)
            If Not String.IsNullOrEmpty(strDecryptedAtvtnKey) Then
                strHardwareSn = objHardwareInfo.GetSerialNumber
                If Not String.IsNullOrEmpty(strHardwareSn) Then
                    If String.Compare(strDecryptedAtvtnKey, strHardwareSn) = 0 Then
                        blnValid = True
                    Else
                        blnValid = False
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 35: " & ex.Message)
            Return blnValid
        End Try
        Return blnValid
    End Function

    ''' <summary>
    ''' Returns True only when the license may be used. A purchase code returns True at once; a
    ''' lease code returns False below 1 day, True with a notice at 1 to 19 days, and only at 20 or
    ''' more goes on to the activation checks; the free-trial code goes straight to them; any other
    ''' code is rejected.
    ''' </summary>
    Public Function VerifyLicenseAndConfigureRegAndDb() As Boolean
        Dim blnSuccess As Boolean = False
        Dim intResidueDays As Integer = 0
        Try
            ' Decrypted once and reused for each edition test; the statement test sits after the
            ' free-trial test, so it rejects every other code whose statement is the
            ' limited-period trial text.
            Dim strTrialOrLeaseCode As String = objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseCode, False)

            If String.Compare(strTrialOrLeaseCode, "drameLio Plus Free Trial") = 0 Then
                ' Trial period. 
            ElseIf String.Compare(objEnDecrypt.DecryptLicenseCode(objInitialCode.LicenseStatement, False), "Trial for a limited period") = 0 Then
                objMessageAndLog.ModelessDisplayAndLog("Invalid License - Error Code 120")
                Return False
            ElseIf String.Compare(strTrialOrLeaseCode, "drameLio Plus for Lease") = 0 Then
                ' Lease period has not been expired yet, then verify the license normally
                intResidueDays = LeaseOrTrialRemainingDays()
                ' e.g. 60 allowed days started 50 days ago leaves 10, giving a notice and True
                ' without the registry checks; started 30 days ago leaves 30, which falls through
                ' to them.
                If intResidueDays < 1 Then
                    objMessageAndLog.ModelessDisplayAndLog("The Lease period is expired. Please renew or purchase drameLio system.")
                    Return False
                ElseIf intResidueDays >= 20 Then
                    '    goto Verify the lease
                Else
                    objMessageAndLog.ModelessDisplayAndLog("Notice: the remaining days of Lease period is: " & Convert.ToString(intResidueDays))
                    Return True
                End If

            ElseIf String.Compare(strTrialOrLeaseCode, "drameLio Plus for Purchase") = 0 Then
                ' Purchased license. Verify it normally
                Return True
            Else
                objMessageAndLog.ModelessDisplayAndLog("Invalid License - Error Code 121")
                Return False
            End If

            ' Verify the activation key if it is a trial or leased system
            Dim blnTrialNicName As Boolean = False
            ' True whenever the decrypted database key differs from the text TRIAL_NIC_NAME,
            ' including a key already bound to an adapter by UpdateActivationKeyWithNicNameInDb;
            ' the branches below treat False as not yet applied in the database.
            If String.Compare(objEnDecrypt.DecryptActivationKey(objInitialCode.DbActivationKey), "TRIAL_NIC_NAME") <> 0 Then
                blnTrialNicName = True
            End If

            ' Holds the encrypted database start code; an empty code rejects with error 131 before
            ' any registry access.
            Dim strDecryptedStartDate As String = objInitialCode.TrialOrLeaseStartDateCode
            Dim dtDbTrialOrLeaseStartDate As Date = CDate(Nothing)
            If Not String.IsNullOrEmpty(strDecryptedStartDate) Then
                dtDbTrialOrLeaseStartDate = objEnDecrypt.DecryptDateText(strDecryptedStartDate, False)
            Else
                objMessageAndLog.ModelessDisplayAndLog("Invalid License - Error Code 131")
                Return False
            End If


            ' With neither registry value present this is handled as a first run on this machine;
            ' And, not AndAlso, so both registry properties are read. When not yet applied,
            ' today's date becomes the start in registry and database and the key is rebound to
            ' this host's adapter.
            If objRegistryInfo.LicenceCodeValueExist = False And objRegistryInfo.StartDateValueExist = False Then
                ' real applying
                If blnTrialNicName = False Then ' trial period is not been applied in DB
                    ' not been applied in DB. Then apply now.
                    If SetTrialDataInRegAndDb(Today) Then
                        blnSuccess = True
                    Else
                        Return False
                    End If
                Else    ' trial period has been registered in DB
                    ' A key matching an adapter here means this host already used the period and
                    ' lost its registry values, so it is rejected; no match is taken as a new
                    ' install or a copied database, and the period continues from the database
                    ' start date.
                    If VerifyNicName(objEnDecrypt.DecryptActivationKey(objInitialCode.DbActivationKey)) Then
                        objMessageAndLog.ModelessDisplayAndLog("The trial period is expired or invalid.")
                        Return False
                    Else    ' re-install or use backup files in another PC. Then config Registry with startdate if not expired.
                        ' Its result is not checked; it writes the database start date back to the
                        ' registry and database and binds the activation key to this host's
                        ' adapter, and the remaining-day count below decides the outcome.
                        SetTrialDataInRegAndDb(dtDbTrialOrLeaseStartDate)
                        ' then verify whether it is expired ??
                        intResidueDays = LeaseOrTrialRemainingDays()
                        ' e.g. 30 allowed days from a start 35 days ago gives -5 and rejects; 15
                        ' days ago gives 15, a notice and success.
                        If intResidueDays < 1 Then
                            objMessageAndLog.ModelessDisplayAndLog("The trial period is expired or invalid.")
                            Return False
                        ElseIf intResidueDays < 20 Then
                            objMessageAndLog.ModelessDisplayAndLog("Notice: the remaining days of Trial period is: " & Convert.ToString(intResidueDays))
                        End If
                        blnSuccess = True
                    End If
                End If

            Else    ' registry has been configured in previous runs
                ' Registry already set: its start date, decrypted with the registry flag True,
                ' must equal the database start date, the key must not read as unapplied, and it
                ' must match an adapter on this host before days are counted.
                Dim strStartDateCodeInReg As String = objRegistryInfo.GetStartDateCodeInReg
                If Not String.IsNullOrEmpty(strStartDateCodeInReg) Then
                    Dim dtRegStartDate As Date = objEnDecrypt.DecryptDateText(strStartDateCodeInReg, True)
                    ' case: DB is replaced 
                    If dtDbTrialOrLeaseStartDate <> dtRegStartDate Then
                        objMessageAndLog.ModelessDisplayAndLog("The trial period is expired or invalid.")
                        Return False
                    ElseIf blnTrialNicName = False Then ' trial period is not been applied in DB
                        ' case: come back (after expired) and install the licensce to replace trial license
                        '                       The Nic Name in activation key of DB is not licensed 
                        objMessageAndLog.ModelessDisplayAndLog("Invalid License - Error Code 132")
                        Return False
                    ElseIf VerifyNicName(objEnDecrypt.DecryptActivationKey(objInitialCode.DbActivationKey)) = False Then
                        ' case: re-install in another PC 
                        '       The Nic Name in activation key of DB is not licensed 
                        objMessageAndLog.ModelessDisplayAndLog("Invalid License - Error Code 132")
                        Return False
                    Else
                        ' then verify whether it is expired ??
                        intResidueDays = LeaseOrTrialRemainingDays()
                        ' Unlike the other rejections this path does not return early; blnSuccess
                        ' stays False and is returned at the end.
                        If intResidueDays < 1 Then
                            objMessageAndLog.ModelessDisplayAndLog("The trial period is expired or invalid.")
                            blnSuccess = False
                        Else
                            If intResidueDays < 20 Then
                                objMessageAndLog.ModelessDisplayAndLog("Notice: the remaining days of Trial period is: " & intResidueDays)
                            End If
                            blnSuccess = True
                        End If
                    End If
                Else
                    ' The registry exists but holds no start date code, so the period cannot be
                    ' checked.
                    objMessageAndLog.ModelessDisplayAndLog("The trial period is expired or invalid.")
                    Return False
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 37: " & ex.Message)
            Return False
        End Try
        Return blnSuccess
    End Function

    ''' <summary>
    ''' Same formula as TrialOrLeaseRemainingDays but decrypts the period code on each call instead
    ''' of using intTrialOrLeaseAllowedDays, so it does not need GetInitialCode first and applies no
    ''' 375 cap; e.g. period 400 started 10 days ago gives 390.
    ''' </summary>
    Public Function LeaseOrTrialRemainingDays() As Integer
        Dim intResidueDays As Integer = 0
        Try
            Dim strStartDate As String = objInitialCode.TrialOrLeaseStartDateCode
            If Not String.IsNullOrEmpty(strStartDate) Then
                Dim dateStartDate As Date = Convert.ToDateTime(objEnDecrypt.DecryptDateText(strStartDate, False))
                If dateStartDate <> CDate(Nothing) Then
                    intResidueDays = objEnDecrypt.DecryptPeriodNumberText(objInitialCode.TrialOrLeasePeriodcode) - (Today.Date.Subtract(dateStartDate).Days)
                Else
                    intResidueDays = -1
                End If
            Else
                intResidueDays = -1
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 32: " & ex.Message)
            Return intResidueDays
        End Try
        Return intResidueDays
    End Function

    ''' <summary>
    ''' Writes only the registry side of SetTrialDataInRegAndDb: creates the subkey, stores a fixed
    ''' version code, then the start date encrypted with the registry flag True; each step runs only
    ''' if the one before succeeded, and the database is left untouched.
    ''' </summary>
    Public Function RegisterTrialDataInReg(dtDate As Date) As Boolean
        Dim blnSuccess As Boolean = False
        Try
            ' Add the value in Registry
            If objRegistryInfo.CreateElmeliaSubKeyInReg() AndAlso _
               objRegistryInfo.SetLicenseVersionCodeInReg("v.5.1.2") Then
                Dim strRegStartDate As String = objEnDecrypt.EncryptDate(dtDate, True)
                blnSuccess = objRegistryInfo.SetStartDateCodeInReg(strRegStartDate)
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 39: " & ex.Message)
            Return False
        End Try
        Return blnSuccess
    End Function


    ''' <summary>
    ''' Runs the registry steps of RegisterTrialDataInReg, then saves the same date encrypted with
    ''' the database flag False and rebinds the activation key to this host. Steps stop at the first
    ''' failure and earlier writes are not undone, so False can leave the registry set with the
    ''' database unchanged.
    ''' </summary>
    Public Function SetTrialDataInRegAndDb(dtDate As Date) As Boolean
        Dim blnSuccess As Boolean = False
        Try
            ' Add the value in Registry
            If objRegistryInfo.CreateElmeliaSubKeyInReg() AndAlso _
               objRegistryInfo.SetLicenseVersionCodeInReg("v.5.1.2") Then
                Dim strRegStartDate As String = objEnDecrypt.EncryptDate(dtDate, True)
                If objRegistryInfo.SetStartDateCodeInReg(strRegStartDate) Then
                    Dim strDbStartDate As String = objEnDecrypt.EncryptDate(dtDate, False)
                    If objInitialCode.SaveStartDateInDB(strDbStartDate) Then
                        If UpdateActivationKeyWithNicNameInDb() Then
                            blnSuccess = True   ' connecting existing Activation Key and NicName in DB
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Exception Code 40: " & ex.Message)
            Return False
        End Try
        Return blnSuccess
    End Function

    ''' <summary>
    ''' Returns Date.MinValue when the start code is empty; there is no exception handler here, so
    ''' decryption errors reach the caller.
    ''' </summary>
    Public Function GetLeaseStartDateInDB() As Date
        Dim dateLeaseStartDate As Date = CDate(Nothing)
        Dim leaseStartDate As String = ""

        leaseStartDate = objInitialCode.TrialOrLeaseStartDateCode
        If Not String.IsNullOrEmpty(leaseStartDate) Then
            dateLeaseStartDate = objEnDecrypt.DecryptDateText(leaseStartDate, False)
        End If

        Return dateLeaseStartDate
    End Function


End Class
