Imports Xunit

Public Class EnDecryptTests

    <Fact>
    Public Sub DatesComeBackOnlyWithTheKeyTheyWereEncryptedWith()
        Dim objEnDecrypt As New EnDecrypt()
        Dim dtDate As New Date(2026, 3, 5)
        ' True picks the registry's key and the default picks the database's, so one date gives
        ' two different codes.
        Dim strReg As String = objEnDecrypt.EncryptDate(dtDate, True)
        Dim strDb As String = objEnDecrypt.EncryptDate(dtDate)

        Assert.NotEqual(strReg, strDb)
        Assert.Equal(dtDate, objEnDecrypt.DecryptDateText(strReg, True))
        Assert.Equal(dtDate, objEnDecrypt.DecryptDateText(strDb, False))
        ' Leaving out the key flag means the database key, which matches EncryptDate's default.
        Assert.Equal(dtDate, objEnDecrypt.DecryptDateText(strDb))

        ' MaxValue serves as a sentinel: the asserts below prove that the failed decrypt wrote the
        ' default Date rather than leaving the variable alone.
        Dim dtCross As Date = Date.MaxValue
        ' A code read with the other key fails: a message box appears and the result is the
        ' default Date.
        Assert.True(CloseBoxes(Sub() dtCross = objEnDecrypt.DecryptDateText(strReg, False)) > 0)
        Assert.Equal(CDate(Nothing), dtCross)
        Assert.True(CloseBoxes(Sub() dtCross = objEnDecrypt.DecryptDateText(strDb, True)) > 0)
        Assert.Equal(CDate(Nothing), dtCross)
    End Sub

    <Fact>
    Public Sub ActivationKeyRoundTripsWithoutItsPrefixAndSuffix()
        Dim objEnDecrypt As New EnDecrypt()
        ' The trailing spaces do not come back: the key decrypts to ABC123 alone.
        Dim strKey As String = objEnDecrypt.EncryptActivationKey("ABC123   ")
        Assert.Equal("ABC123", objEnDecrypt.DecryptActivationKey(strKey))
    End Sub

    <Fact>
    Public Sub LicenceAndStatementCodesDecryptWithTheMatchingKey()
        Dim objEnDecrypt As New EnDecrypt()
        Dim dtDate As New Date(2026, 11, 30)
        ' Statement and licence codes decrypt to the date's short date text in the current
        ' culture, for example 11/30/2026 under en-US, when the key flag matches the one used to
        ' encrypt.
        Assert.Equal(dtDate.ToShortDateString(), objEnDecrypt.DecryptStatementCode(objEnDecrypt.EncryptDate(dtDate)))
        Assert.Equal(dtDate.ToShortDateString(), objEnDecrypt.DecryptLicenseCode(objEnDecrypt.EncryptDate(dtDate, True), True))
        Assert.Equal(dtDate.ToShortDateString(), objEnDecrypt.DecryptLicenseCode(objEnDecrypt.EncryptDate(dtDate, False), False))
    End Sub

    <Fact>
    Public Sub EmptyInputGivesTheEmptyResultWithoutABox()
        Dim objEnDecrypt As New EnDecrypt()
        ' Empty or Nothing input gives an empty string, 0 or the default Date, and CloseBoxes
        ' counts no box.
        Assert.Equal(0, CloseBoxes(Sub()
                                       Assert.Equal("", objEnDecrypt.DecryptLicenseCode("", False))
                                       Assert.Equal("", objEnDecrypt.DecryptStatementCode(Nothing))
                                       Assert.Equal(0, objEnDecrypt.DecryptPeriodNumberText(""))
                                       Assert.Equal(CDate(Nothing), objEnDecrypt.DecryptDateText("", True))
                                       Assert.Equal("", objEnDecrypt.DecryptActivationKey(""))
                                   End Sub))
    End Sub

    <Fact>
    Public Sub JunkInputShowsABoxAndGivesTheEmptyResult()
        Dim objEnDecrypt As New EnDecrypt()
        Dim strJunk As String = "not base64!"
        ' Each result starts at a value that the failure must overwrite, so the asserts prove the
        ' empty result was returned.
        Dim strResult As String = "x"
        Assert.True(CloseBoxes(Sub() strResult = objEnDecrypt.DecryptLicenseCode(strJunk, True)) > 0)
        Assert.Equal("", strResult)
        strResult = "x"
        Assert.True(CloseBoxes(Sub() strResult = objEnDecrypt.DecryptStatementCode(strJunk)) > 0)
        Assert.Equal("", strResult)
        strResult = "x"
        Assert.True(CloseBoxes(Sub() strResult = objEnDecrypt.DecryptActivationKey(strJunk)) > 0)
        Assert.Equal("", strResult)
        Dim intDays As Integer = -1
        Assert.True(CloseBoxes(Sub() intDays = objEnDecrypt.DecryptPeriodNumberText(strJunk)) > 0)
        Assert.Equal(0, intDays)
        ' A code that decrypts, but not to a number of days.
        intDays = -1
        ' The date code decrypts with the database key, but its text is not a whole number, so it
        ' fails as junk does.
        Assert.True(CloseBoxes(Sub() intDays = objEnDecrypt.DecryptPeriodNumberText(objEnDecrypt.EncryptDate(Today))) > 0)
        Assert.Equal(0, intDays)
        Dim dtDate As Date = Today
        Assert.True(CloseBoxes(Sub() dtDate = objEnDecrypt.DecryptDateText(strJunk)) > 0)
        Assert.Equal(CDate(Nothing), dtDate)
    End Sub

End Class
