' The portal's audit trail and the lockout events recorded for each user.
Namespace PasswordResetPortal
    Public Module Audit
        ''' <summary>Records who (Session UserID), when, for which portal user (Session ForUserID) and what.</summary>
        Public Sub AddAuditing(ByVal activity As String, ByVal description As String)
            Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
            Passwordstate.Database.Execute("INSERT INTO Audit (AuditDate, UserID, ForUserID, Activity, Description) VALUES (@p0, @p1, @p2, @p3, @p4)",
                DateTime.UtcNow.ToString("o"), session("UserID"), LCase(session("ForUserID")), activity, description)
        End Sub

        ''' <summary>AuditDate (local DateTime), Activity and Description of the user's recorded lockout events, newest first.</summary>
        Public Function QueryEventLogAuditingForUser(ByVal userID As String) As DataTable
            Dim dt As New DataTable
            dt.Columns.Add("AuditDate", GetType(DateTime))
            dt.Columns.Add("Activity", GetType(String))
            dt.Columns.Add("Description", GetType(String))
            For Each dr As DataRow In Passwordstate.Database.Query("SELECT EventTime, Activity, Description FROM LockoutEvents WHERE lower(UserID) = lower(@p0) ORDER BY EventTime DESC", userID).Rows
                dt.Rows.Add(DateTime.Parse(dr("EventTime").ToString(), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind).ToLocalTime(), dr("Activity"), dr("Description"))
            Next
            Return dt
        End Function
    End Module
End Namespace
