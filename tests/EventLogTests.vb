' "Query Event Logs Now" records the controllers' lockout events since the last check, and the audit
' grid lists, pages, sorts and filters them.
Public Class EventLogTests
    Inherits SiteTest

    ''' <summary>
    ''' This counts the rows of every user, unlike the per-user counts in the tests.
    ''' </summary>
    Private Shared Function EventCount() As Long
        Return CLng(Scalar("SELECT COUNT(*) FROM LockoutEvents"))
    End Function

    <Fact>
    Public Sub QueryingRecordsTheUsersEventsAndSkipsAnUnreadableController()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        b.Post("QueryEventLogsButton2", "")
        ' DC1 and DC2 hold 4740/4771 events of jdoe and asmith in the last hour; the older one, the other event id
        ' and the account that is no portal user are not recorded.
        Assert.Equal(3L, Scalar("SELECT COUNT(*) FROM LockoutEvents WHERE UserID = 'corp\jdoe'"))
        Assert.Equal(4L, Scalar("SELECT COUNT(*) FROM LockoutEvents WHERE UserID = 'corp\asmith'"))
        Assert.Equal(7L, EventCount())
        ' Only rows after the first <tbody are counted, and only bare "<tr>" tags match. The
        ' header row comes earlier, and the filter and pager rows carry a class attribute, so the
        ' count of 3 is jdoe's data rows.
        Assert.Equal(3, Text.RegularExpressions.Regex.Matches(b.Html.Substring(b.Html.IndexOf("<tbody")), "<tr>").Count)
        Assert.Contains("Account Lockout Event", b.Html)
        Assert.StartsWith("Querying of Event Log(s) was last performed at ", b.Value("EventLogLabel"))
        Assert.Contains("QueryComplete();", b.Html)
        Assert.Equal(0L, Scalar("SELECT EventLogSyncInProgress FROM SystemSettings"))
        ' The unreachable controller leaves its RPC error in DebugLog, while the events of the two
        ' readable ones are still recorded above.
        Assert.Contains("The RPC server is unavailable.", CStr(Scalar("SELECT group_concat(Details) FROM DebugLog")))
    End Sub

    <Fact>
    Public Sub ASecondQueryRecordsOnlyNewEvents()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        b.Post("QueryEventLogsButton2", "")
        Assert.Equal(7L, EventCount())
        ' A new lockout of jdoe on DC1 after the first query.
        Dim log As String = IO.Path.Combine(RepoRoot, "src", "App_Data", "eventlogs", "DC1.xml")
        Dim sid As String = CStr(Scalar("SELECT SID FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
        ' One 4740 event is inserted before the closing </Events> tag of DC1's log. It is stamped
        ' with the current UTC time so that it is newer than the first query. Its domain, WS09,
        ' lets the assertion below find it. The total goes from 7 to 8.
        Dim xml As String = IO.File.ReadAllText(log).Replace("</Events>",
            "<Event xmlns=""http://schemas.microsoft.com/win/2004/08/events/event""><System><EventID>4740</EventID><TimeCreated SystemTime=""" &
            DateTime.UtcNow.ToString("o") & """/></System><EventData><Data Name=""TargetUserName"">jdoe</Data><Data Name=""TargetDomainName"">WS09</Data><Data Name=""TargetSid"">" & sid & "</Data></EventData></Event></Events>")
        IO.File.WriteAllText(log, xml)
        b.Post("QueryEventLogsButton2", "")
        Assert.Equal(8L, EventCount())
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM LockoutEvents WHERE Source = 'WS09'"))
    End Sub

    <Fact>
    Public Sub TheAuditGridPagesSortsAndFiltersInTheUsersCulture()
        ' The de-DE culture makes the grid's dates render as dd.MM.yyyy, which the pattern checked
        ' below expects.
        Execute("UPDATE Administrators SET UserCultureInfo = 'de-DE' WHERE UserID = 'corp\secadmin'")
        ' Each row's EventTime is i minutes ago, so event 1 is the newest and event 12 the oldest.
        ' Rows 3, 6, 9 and 12 are 4740 lockout events and the other eight are Kerberos failures.
        ' That gives the 4 items expected after filtering.
        For i As Integer = 1 To 12
            Execute("INSERT INTO LockoutEvents (UserID, EventID, EventTime, Source, Activity, Description) VALUES ('corp\jdoe', @p0, @p1, 'WS01', @p2, 'event ' || @p3)",
                    If(i Mod 3 = 0, 4740, 4771), DateTime.UtcNow.AddMinutes(-i).ToString("o"), If(i Mod 3 = 0, "Account Lockout Event", "Failed Logon Attempt (Kerberos pre-authentication)"), i)
        Next
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' Argument "2" selects the tab at index 2, and the tab strip passes that index to its
        ' multi-page, which shows the audit page view.
        b.Post("RadTabStrip1", "2")
        Assert.Contains("Page 1 of 2, 12 items", b.Html)
        Assert.Matches("<td[^>]*>\d{2}\.\d{2}\.\d{4} \d{2}:\d{2}:\d{2}</td>", b.Html)
        Assert.Matches(">\s*event 1\s*<", b.Html)
        ' The grid's RaisePostBackEvent splits "Page$Next" on "$" and moves to the next page.
        b.Post("RadGrid2", "Page$Next")
        Assert.Contains("Page 2 of 2, 12 items", b.Html)
        Assert.Matches(">\s*event 12\s*<", b.Html)
        b.Post("RadGrid2", "Sort$Activity")
        ' The Activity cells are taken in page order. They must already equal their own ascending
        ' OrderBy, which proves that the grid sorted them ascending.
        Dim activities = Text.RegularExpressions.Regex.Matches(b.Html, ">(Account Lockout Event|Failed Logon Attempt[^<]*)<").Cast(Of Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToList()
        Assert.Equal(activities.OrderBy(Function(a) a).ToList(), activities)
        ' The grid reads the posted field RadGrid2$Filter$Activity, and the filter resets paging
        ' to the first page. The lowercase "lockout" matches "Account Lockout Event" only if the
        ' grid's GroupingSettings.CaseSensitive is False; otherwise the grid compares ordinally
        ' and case-sensitively.
        b.Post("RadGrid2", "Filter$Activity", Changes("RadGrid2$Filter$Activity", "lockout"))
        Assert.Contains("Page 1 of 1, 4 items", b.Html)
        ' Only the table body is searched, so filtered-out Kerberos rows must be gone from it.
        Assert.DoesNotContain("Kerberos", b.Html.Substring(b.Html.IndexOf("<tbody")))
    End Sub
End Class
