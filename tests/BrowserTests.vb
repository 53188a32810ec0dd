' Save, "Query Event Logs Now" and the refresh from the browser's side: the validators' client checks stop Save,
' "Query Event Logs Now" runs the head script's startQuerying(), and the AJAX manager's client object refreshes the user.
Public Class BrowserTests
    Inherits SiteTest

    <Fact>
    Public Sub TheClientScriptsValidateQueryAndRefresh()
        Using c As New Chromium()
            c.Open("/admin/passwordresetportal/users/default.aspx")
            c.ClickLink("corp\jdoe")
            c.WaitFor("document.getElementById('UserLabel') != null")
            c.ClickLink("Verification Methods")
            c.WaitFor("getComputedStyle(document.getElementById('VerificationsPage')).display != 'none'")
            c.Type("TOTPClockDrift", "-5")
            c.Type("TOTPTimeStep", "x")
            c.Click("SaveButton")
            Dim message As String = c.AcceptAlert()
            Assert.Contains("Please enter a positive integer value for the TOTP Clock Drift setting", message)
            Assert.Contains("Please enter a positive integer value for the TOTP Time Step setting", message)
            Assert.Equal("1", Scalar("SELECT TOTPClockDrift FROM PortalUsers WHERE UserID = 'corp\jdoe'"))

            c.ClickLink("Account Lockout Monitoring")
            c.WaitFor("getComputedStyle(document.getElementById('RadPageView1')).display != 'none'")
            c.Click("QueryEventLogsButton")
            c.WaitFor("document.getElementById('EventLogLabel').textContent.indexOf('last performed') > 0")
            Assert.Equal(3L, Scalar("SELECT COUNT(*) FROM LockoutEvents WHERE UserID = 'corp\jdoe'"))

            Execute("UPDATE PortalUsers SET EmailAddress = 'refreshed@corp.test' WHERE UserID = 'corp\jdoe'")
            c.Run("$find(""RadAjaxManager1"").ajaxRequest();")
            c.WaitFor("document.getElementById('EmailAddress').value == 'refreshed@corp.test'")
        End Using
    End Sub
End Class
