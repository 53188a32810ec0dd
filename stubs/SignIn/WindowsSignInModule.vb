' Stand-in for IIS Windows integrated authentication: signs every request in as the account that
' the appSetting SignInAccount names (e.g. CORP\secadmin).
Namespace SignIn
    Public Class WindowsSignInModule
        Implements IHttpModule

        Public Sub Init(ByVal app As HttpApplication) Implements IHttpModule.Init
            AddHandler app.AuthenticateRequest, AddressOf OnAuthenticateRequest
        End Sub

        Private Sub OnAuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
            Dim account As String = System.Configuration.ConfigurationManager.AppSettings("SignInAccount")
            DirectCast(sender, HttpApplication).Context.User = New System.Security.Principal.GenericPrincipal(
                New System.Security.Principal.GenericIdentity(account, "Negotiate"), New String() {})
        End Sub

        Public Sub Dispose() Implements IHttpModule.Dispose
        End Sub
    End Class
End Namespace
