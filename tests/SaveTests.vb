' Save resets the password, unlocks, forces a change at first logon, audits each with its reason and
' stores the verification settings; the checks that stop it; Cancel.
Public Class SaveTests
    Inherits SiteTest

    <Fact>
    Public Sub SaveResetsThePasswordAuditsItAndStoresTheSettings()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' Matching password fields, a stored reason and a changed Duo name in one Save; markup in
        ' the Duo name checks that it is stored as typed.
        b.Post("SaveButton", "", Changes("Password", "Reset!Passw0rd7", "ConfirmPassword", "Reset!Passw0rd7", "ResetReasons", "1", "DuoUsername", "<jdoe-duo>"))
        Assert.Equal("/admin/passwordresetportal/users/default.aspx", b.Url.AbsolutePath)
        ' The bind with the new password proves the directory took the reset, not just that the
        ' page redirected.
        Assert.True(CanBind("jdoe", "Reset!Passw0rd7"))
        Dim audit = Query("SELECT UserID, Activity, Description FROM Audit WHERE ForUserID = 'corp\jdoe'")
        ' Only one audit row is written because this Save resets the password without unlocking
        ' the account.
        Assert.Equal(1, audit.Rows.Count)
        Assert.Equal("Password Reset Successful - Manually by Admin", audit.Rows(0)("Activity"))
        ' The description joins the administrator's name and ID, the user's name and ID, and the
        ' text of reason 1.
        Assert.Equal("Sam Admin (corp\secadmin) successfully reset the password for John Doe's (corp\jdoe) Active Directory account. Reason = Forgotten password.", audit.Rows(0)("Description"))
        ' Request validation is off for the page, so markup in a field is taken as text.
        Assert.Equal("<jdoe-duo>", Scalar("SELECT DuoUserName FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
    End Sub

    <Fact>
    Public Sub UnlockClearsTheLockoutWithTheOtherReason()
        LockOut("asmith")
        ' LockOut's failed binds must leave a non-zero lockoutTime, or the unlock check below
        ' would prove nothing.
        Assert.NotEqual("0", DirectoryValue("asmith", "lockoutTime"))
        Dim b As Browser = Browser.EditUser("corp\asmith")
        ' The reasons postback leaves Other selected and OtherReason enabled, so Fields carries
        ' ResetReasons 0 into the Save post and the typed text becomes the reason.
        b.Post("ResetReasons", "", Changes("ResetReasons", "0"))
        b.Post("SaveButton", "", Changes("UnlockAccountCheckbox", "on", "OtherReason", "Called the help desk"))
        Assert.Equal("/admin/passwordresetportal/users/default.aspx", b.Url.AbsolutePath)
        ' The unlock sets lockoutTime back to 0 in the directory, and the audit row quotes the
        ' Other text as the reason.
        Assert.Equal("0", DirectoryValue("asmith", "lockoutTime"))
        Assert.Equal("Sam Admin (corp\secadmin) successfully unlocked Alice Smith's (corp\asmith) Active Directory account. Reason = Called the help desk.",
                     Scalar("SELECT Description FROM Audit WHERE Activity = 'Account Unlocked - Manually by Admin'"))
    End Sub

    <Fact>
    Public Sub ChangeAtFirstLogonSetsPwdLastSetToZero()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' Reason 3 with the first-logon box ticked makes the reset write 0 to pwdLastSet, which
        ' forces a change at the next logon.
        b.Post("SaveButton", "", Changes("Password", "First!Passw0rd8", "ConfirmPassword", "First!Passw0rd8", "ResetReasons", "3", "ChangePasswordFirstLoginCheckbox", "on"))
        Assert.Equal("/admin/passwordresetportal/users/default.aspx", b.Url.AbsolutePath)
        Assert.Equal("0", DirectoryValue("jdoe", "pwdLastSet"))
        ' A reset without the option sets pwdLastSet again, for the tests that read it.
        Browser.EditUser("corp\jdoe").Post("SaveButton", "", Changes("Password", "Again!Passw0rd9", "ConfirmPassword", "Again!Passw0rd9", "ResetReasons", "3"))
        Assert.NotEqual("0", DirectoryValue("jdoe", "pwdLastSet"))
    End Sub

    ' Each check raises its alert, leaves the page open and changes nothing.
    <Fact>
    Public Sub TheSaveChecksStopTheSave()
        ' One case each for mismatched passwords, a reset without a reason, an unlock without a
        ' reason, and a secret key written in hexadecimal.
        Dim cases As New List(Of Tuple(Of Dictionary(Of String, String), String)) From {
            Tuple.Create(Changes("Password", "Check!Passw0rd1", "ConfirmPassword", "Other!Passw0rd1", "ResetReasons", "1"), "New Password and Confirm Password Fields do not match."),
            Tuple.Create(Changes("Password", "Check!Passw0rd1", "ConfirmPassword", "Check!Passw0rd1"), "You must specify a Reason as to why you are performing a password reset for the user."),
            Tuple.Create(Changes("UnlockAccountCheckbox", "on"), "You must specify a Reason as to why you are performing an account unlock for the user."),
            Tuple.Create(Changes("OTPSecretKey", "0123456789abcdef"), "The One-Time Password Secret Key appears to be specified in hexidecimal notation, whereas it must be specified as a Base32 string. Please check this on the 'Authentication Options' tab before proceeding.")}
        For Each c In cases
            Dim b As Browser = Browser.EditUser("corp\jdoe")
            ' Every case also changes the Duo name, so the check after the loop shows whether any
            ' of the four posts was saved.
            c.Item1("DuoUsername") = "changed"
            b.Post("SaveButton", "", c.Item1)
            ' A stopped Save stays on edit.aspx instead of going back to the list.
            Assert.Equal("/admin/passwordresetportal/users/edit.aspx", b.Url.AbsolutePath)
            Assert.Contains(c.Item2, b.Alerts())
        Next
        ' After all four cases the Duo name is still empty and the password tried in the checks is
        ' not accepted by the directory.
        Assert.Equal("", Scalar("SELECT DuoUserName FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
        Assert.False(CanBind("jdoe", "Check!Passw0rd1"))
    End Sub

    <Fact>
    Public Sub OtherWithoutTextStopsTheSave()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        b.Post("ResetReasons", "", Changes("ResetReasons", "0"))
        ' Other is selected but its text is posted empty, which the page treats as no reason at
        ' all.
        b.Post("SaveButton", "", Changes("Password", "Other!Passw0rd2", "ConfirmPassword", "Other!Passw0rd2", "OtherReason", ""))
        Assert.Contains("You must specify a Reason as to why you are performing a password reset for the user.", b.Alerts())
        Assert.False(CanBind("jdoe", "Other!Passw0rd2"))
    End Sub

    <Fact>
    Public Sub APasswordTheDomainRefusesSavesNothingAndIsLogged()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' "abc" passes the page's own checks but the directory refuses it, so the page stays open
        ' and saves neither the Duo name nor an audit row.
        b.Post("SaveButton", "", Changes("Password", "abc", "ConfirmPassword", "abc", "ResetReasons", "1", "DuoUsername", "changed"))
        Assert.Equal("/admin/passwordresetportal/users/edit.aspx", b.Url.AbsolutePath)
        Assert.Equal("", Scalar("SELECT DuoUserName FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
        ' COUNT(*) covers the whole Audit table, so no row of any kind may be written.
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM Audit"))
        ' group_concat joins every Details row, so the refusal text may be in any row of DebugLog.
        Assert.Contains("Update pwd result: ConstraintViolation", CStr(Scalar("SELECT group_concat(Details) FROM DebugLog")))
    End Sub

    <Fact>
    Public Sub AnUnlockForAUserMissingFromTheDirectorySavesNothing()
        Dim b As Browser = Browser.EditUser("corp\ghost")
        ' The user is missing from the directory, so the unlock alerts and the Duo change is not
        ' stored.
        b.Post("SaveButton", "", Changes("UnlockAccountCheckbox", "on", "ResetReasons", "1", "DuoUsername", "changed"))
        Assert.Equal("/admin/passwordresetportal/users/edit.aspx", b.Url.AbsolutePath)
        Assert.Contains("Could not find user in Active Ditrctory - please investigate.", b.Alerts())
        Assert.Equal("", Scalar("SELECT DuoUserName FROM PortalUsers WHERE UserID = 'corp\ghost'"))
    End Sub

    <Fact>
    Public Sub CancelGoesBackToTheListWithoutSaving()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' Cancel arrives as a __doPostBack with an empty argument and returns to the list without
        ' storing the changed Duo name.
        b.Post("CancelButton", "", Changes("DuoUsername", "changed"))
        Assert.Equal("/admin/passwordresetportal/users/default.aspx", b.Url.AbsolutePath)
        Assert.Equal("", Scalar("SELECT DuoUserName FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
    End Sub
End Class
