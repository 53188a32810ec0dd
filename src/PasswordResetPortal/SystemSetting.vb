' The portal's system settings for event-log monitoring.
Namespace PasswordResetPortal
    Public Module SystemSetting
        ''' <summary>Loads EventLogSyncInProgress, LastEventLogCheck ("" when never), EventLogMonitor and CultureInfo into Session.</summary>
        Public Sub QuerySystemSettingsSessionVariables()
            Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
            Dim dr As DataRow = Passwordstate.Database.Query("SELECT EventLogSyncInProgress, LastEventLogCheck, EventLogMonitor, CultureInfo FROM SystemSettings").Rows(0)
            session("EventLogSyncInProgress") = CBool(dr("EventLogSyncInProgress"))
            Dim lastCheck As String = dr("LastEventLogCheck").ToString()
            If lastCheck = "" Then
                session("LastEventLogCheck") = ""
            Else
                ' Kept as local-time text: the page compares it with "" and converts it to a date.
                session("LastEventLogCheck") = DateTime.Parse(lastCheck, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.RoundtripKind).ToLocalTime().ToString("yyyy-MM-dd HH:mm:ss.fffffff")
            End If
            session("EventLogMonitor") = CInt(dr("EventLogMonitor"))
            session("CultureInfo") = dr("CultureInfo").ToString()
        End Sub

        ''' <summary>True marks a sync in progress; False clears it and records now as the last check.</summary>
        Public Sub UpdateEventLogMonitoringFields(ByVal inProgress As Boolean)
            If inProgress Then
                Passwordstate.Database.Execute("UPDATE SystemSettings SET EventLogSyncInProgress = 1")
            Else
                Passwordstate.Database.Execute("UPDATE SystemSettings SET EventLogSyncInProgress = 0, LastEventLogCheck = @p0", DateTime.UtcNow.ToString("o"))
            End If
        End Sub
    End Module
End Namespace
