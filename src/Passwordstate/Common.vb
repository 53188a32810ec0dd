' The portal's common helpers: the signed-in administrator's session, styling, secure strings, debug log.
Namespace Passwordstate
    Public Module Common
        ''' <summary>
        ''' Fills the session for the signed-in account (UserID, FirstName, Surname, UserCultureInfo)
        ''' and the system's CultureInfo and PassiveNode. An unknown account goes to the error page.
        ''' </summary>
        Public Sub QuerySessionStatus(ByVal path As String)
            ' The signed-in Windows identity name is matched against Administrators.UserID
            ' case-insensitively.
            Dim ctx As HttpContext = HttpContext.Current
            Dim account As String = ctx.User.Identity.Name
            Dim dt As DataTable = Database.Query("SELECT UserID, FirstName, Surname, UserCultureInfo FROM Administrators WHERE lower(UserID) = lower(@p0)", account)
            ' For an unknown account, FunctionCall records the page and account for the error
            ' page. Redirect with endResponse True stops the request, so the session fields below
            ' are not set.
            If dt.Rows.Count = 0 Then
                ctx.Session("FunctionCall") = "Page = " & path & ", Account = " & account
                ctx.Response.Redirect("/error/nonsecurityadmin.aspx", True)
                Exit Sub
            End If
            Dim dr As DataRow = dt.Rows(0)
            ctx.Session("UserID") = dr("UserID").ToString()
            ctx.Session("FirstName") = dr("FirstName").ToString()
            ctx.Session("Surname") = dr("Surname").ToString()
            ctx.Session("UserCultureInfo") = dr("UserCultureInfo").ToString()

            ' This expects SystemSettings to have at least one row; with none, Rows(0) throws.
            ' CBool also fails if PassiveNode is NULL.
            Dim settings As DataRow = Database.Query("SELECT CultureInfo, PassiveNode FROM SystemSettings").Rows(0)
            ctx.Session("CultureInfo") = settings("CultureInfo").ToString()
            ctx.Session("PassiveNode") = CBool(settings("PassiveNode"))
        End Sub

        Public Function ReturnCSSStyling() As String
            Return "<style type=""text/css"">body{font-family:Arial,sans-serif;font-size:13px}.stLink2_Disabled{color:#999;pointer-events:none}</style>"
        End Function

        ''' <summary>
        ''' The + needs at least one character, so "" returns False. "1aF" matches, while "0x1A"
        ''' does not because of the x.
        ''' </summary>
        Public Function IsHex(ByVal text As String) As Boolean
            Return System.Text.RegularExpressions.Regex.IsMatch(text, "^[0-9A-Fa-f]+$")
        End Function

        ''' <summary>
        ''' MakeReadOnly stops callers from appending to or changing the result afterwards.
        ''' </summary>
        Public Function ConvertToSecureString(ByVal value As String) As System.Security.SecureString
            Dim secure As New System.Security.SecureString()
            For Each c As Char In value
                secure.AppendChar(c)
            Next
            secure.MakeReadOnly()
            Return secure
        End Function

        ''' <summary>
        ''' Nothing yields "". The Finally block zeroes and frees the unmanaged copy even if reading
        ''' it throws.
        ''' </summary>
        Public Function ConvertSecureStringToString(ByVal secure As System.Security.SecureString) As String
            If secure Is Nothing Then Return ""
            Dim ptr As IntPtr = System.Runtime.InteropServices.Marshal.SecureStringToGlobalAllocUnicode(secure)
            Try
                Return System.Runtime.InteropServices.Marshal.PtrToStringUni(ptr)
            Finally
                System.Runtime.InteropServices.Marshal.ZeroFreeGlobalAllocUnicode(ptr)
            End Try
        End Function

        Public Sub AddDebugInfoData(ByVal category As String, ByVal text As String, ByVal severity As String)
            ' Unlike AddAuditing, this logs local-time text to the second and the Windows identity
            ' name rather than the Session UserID.
            Database.Execute("INSERT INTO DebugLog (LogDate, UserID, Category, Details, Severity) VALUES (@p0, @p1, @p2, @p3, @p4)",
                DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss"), HttpContext.Current.User.Identity.Name, category, text, severity)
        End Sub
    End Module
End Namespace
