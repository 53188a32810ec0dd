' The users list opens a user, the page shows the portal's and the directory's values, the refusals
' the page makes when it opens, and a refresh through the AJAX manager.
Public Class OpenUserTests
    Inherits SiteTest

    <Fact>
    Public Sub TheUsersListOpensTheClickedUser()
        ' EditUser opens the list and posts the user's link, so the path checked is wherever that
        ' postback ends up, and the label joins the display name and the account ID.
        Dim b As Browser = Browser.EditUser("corp\bnever")
        Assert.Equal("/admin/passwordresetportal/users/edit.aspx", b.Url.AbsolutePath)
        Assert.Equal("Bob Never (corp\bnever)", b.Value("UserLabel"))
    End Sub

    <Fact>
    Public Sub OpeningAUserShowsThePortalAndDirectoryValues()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        Assert.Equal("John Doe (corp\jdoe)", b.Value("UserLabel"))
        Assert.Equal("jdoe@corp.test", b.Value("EmailAddress"))
        Assert.Equal("User is enrolled", b.Value("EnrolledLabel"))
        Assert.Contains("/images/yes.png", b.Tag("EnrolledImage"))
        Assert.Equal("corp\jdoe", b.Value("UserID"))
        Assert.Equal("John", b.Value("FirstName"))
        Assert.Equal("Doe", b.Value("Surname"))
        Assert.Equal("Head Office", b.Value("Office"))
        Assert.Equal("IT", b.Value("Department"))
        Assert.Equal("No", b.Value("AccountDisabledLabel"))
        Assert.Equal("Option is not set", b.Value("PasswordNeverExpiresLabel"))
        Assert.Equal("Option is not set", b.Value("CannotChangePasswordLabel"))
        Assert.Equal(" (Account is not locked)", b.Value("AccountLockoutLabel"))
        ' With no culture stored for the administrator, the date has one- or two-digit day and
        ' month with slashes, then a space before the time.
        Assert.Matches("^\d{1,2}/\d{1,2}/\d{4} ", b.Value("PwdLastSet"))
        ' The stored reasons and "Other", sorted by text.
        Dim reasons = Text.RegularExpressions.Regex.Matches(b.Html.Substring(b.Html.IndexOf("id=""ResetReasons""")), "<option value=""(\d*)""[^>]*>([^<]*)</option>").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(2).Value).Where(Function(t) Not t.StartsWith("--")).Take(4).ToArray()
        ' The search starts at the ResetReasons element, skips options whose text starts with "--"
        ' and keeps only four texts, so options of later selects are never read.
        Assert.Equal({"Account compromised", "Forgotten password", "New starter", "Other"}, reasons)
        Assert.Equal("4821", b.Value("PINNumber"))
        Assert.Equal("jdoe", b.Value("RADIUSUserName"))
        ' OTPType is a select, which Value does not read; Fields gives the value of its selected
        ' option, here 0.
        Assert.Equal("0", b.Fields()("OTPType"))
        Assert.Equal("30", b.Value("TOTPTimeStep"))
        ' This is the label text before any event log query has been made.
        Assert.Equal("Event Log(s) have not being queried yet.", b.Value("EventLogLabel"))
    End Sub

    <Fact>
    Public Sub TheDirectoryFlagsAndDatesFollowTheAccountAndTheUsersCulture()
        ' The culture is read from the administrator's row, and this is the administrator the
        ' audits in SaveTests name; the SiteTest constructor reloads the data before each test, so
        ' the change does not reach other tests.
        Execute("UPDATE Administrators SET UserCultureInfo = 'de-DE' WHERE UserID = 'corp\secadmin'")
        ' The account is locked in the directory before the page opens, so the label gives the
        ' lock time, and the page formats both dates as de-DE day.month.year.
        LockOut("asmith")
        Dim b As Browser = Browser.EditUser("corp\asmith")
        Assert.Matches("^ Locked at \d{2}\.\d{2}\.\d{4} ", b.Value("AccountLockoutLabel"))
        Assert.Matches("^\d{2}\.\d{2}\.\d{4} ", b.Value("PwdLastSet"))
        b = Browser.EditUser("corp\bnever")
        Assert.Equal("Option is set (not recommended)", b.Value("PasswordNeverExpiresLabel"))
        ' When either the never-expires flag or the cannot-change flag is set, the first-logon
        ' checkbox is rendered disabled, so Fields will not post it.
        Assert.Contains("disabled", b.Tag("ChangePasswordFirstLoginCheckbox"))
        b = Browser.EditUser("corp\cfixed")
        Assert.Equal("Option is set (not recommended)", b.Value("CannotChangePasswordLabel"))
        Assert.Contains("disabled", b.Tag("ChangePasswordFirstLoginCheckbox"))
    End Sub

    <Fact>
    Public Sub AnAdministratorWithoutTheRoleIsRefused()
        ' With no rows left in SecurityAdminRoles, opening the user sends the browser to the
        ' non-security-admin error page instead of the editor.
        Execute("DELETE FROM SecurityAdminRoles")
        Assert.Equal("/error/nonsecurityadmin.aspx", Browser.EditUser("corp\jdoe").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub AUserMissingFromThePortalIsRefused()
        Dim b As New Browser()
        b.Open("/admin/passwordresetportal/users/default.aspx")
        ' The list is loaded before the row is deleted, so its link is still there and the click
        ' reaches the page with an ID that is no longer stored.
        Execute("DELETE FROM PortalUsers WHERE UserID = 'corp\cfixed'")
        b.ClickUser("corp\cfixed")
        Assert.Equal("/error/recordnotfound.aspx", b.Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub AUserMissingFromTheDirectoryRaisesAnAlert()
        Dim b As Browser = Browser.EditUser("corp\ghost")
        ' The account exists in the portal but not in the directory, so the page still opens with
        ' this alert and with the directory fields left empty.
        Assert.Contains("There appears to be an issue qyering Active Directory for this user's account details - user could not be found in Active Directory.", b.Alerts())
        Assert.Equal("", b.Value("UserID"))
    End Sub

    <Fact>
    Public Sub AWrongPrivilegedPasswordGoesToTheDomainErrorPage()
        ' A privileged password that the directory refuses sends the page to the domain error page
        ' rather than showing the user.
        Execute("UPDATE Domains SET Password = 'Wrong!Passw0rd'")
        Assert.Equal("/error/ssdomainerror.aspx", Browser.EditUser("corp\jdoe").Url.AbsolutePath)
    End Sub

    <Fact>
    Public Sub ADomainWithoutControllersCannotQueryTheLogs()
        Execute("UPDATE Domains SET DomainControllers = ''")
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' With no controllers listed, the query button carries the disabled link style and the
        ' label explains why.
        Assert.Contains("stLink2_Disabled", b.Tag("QueryEventLogsButton"))
        Assert.Equal("There are no Domain Controllers associated with the domain for this user, preventing querying of Event Logs.", b.Value("EventLogLabel"))
    End Sub

    <Fact>
    Public Sub OnAPassiveNodeSaveIsDisabled()
        ' PassiveNode = 1 renders Save with the disabled style and no href, so it offers no
        ' postback.
        Execute("UPDATE SystemSettings SET PassiveNode = 1")
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        Assert.Contains("stLink2_Disabled", b.Tag("SaveButton"))
        Assert.DoesNotContain("href", b.Tag("SaveButton"))
    End Sub

    <Fact>
    Public Sub ARefreshThroughTheAjaxManagerReloadsTheUser()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' The database changes after the page has loaded, so the new values can only appear if the
        ' AJAX manager's postback reads the user again.
        Execute("UPDATE PortalUsers SET EmailAddress = 'john.doe@corp.test', RADIUSUserName = 'jdoe2' WHERE UserID = 'corp\jdoe'")
        b.Post("RadAjaxManager1", "")
        Assert.Equal("john.doe@corp.test", b.Value("EmailAddress"))
        Assert.Equal("jdoe2", b.Value("RADIUSUserName"))
    End Sub
End Class
