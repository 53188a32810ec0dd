' The portal users' stored secrets.
Namespace PasswordResetPortal
    Public Module Authenticate
        ''' <summary>Loads PINNumber, GoogleTFSecretKey (bytes or Nothing) and OTPSecretKey of the user with that SID into Session.</summary>
        Public Sub QueryUsersPasswordsKeys(ByVal sid As String)
            Dim session As SessionState.HttpSessionState = HttpContext.Current.Session
            session("PINNumber") = ""
            session("GoogleTFSecretKey") = Nothing
            session("OTPSecretKey") = ""
            For Each dr As DataRow In Passwordstate.Database.Query("SELECT PINNumber, GoogleTFSecretKey, OTPSecretKey FROM PortalUsers WHERE SID = @p0", sid).Rows
                session("PINNumber") = dr("PINNumber").ToString()
                session("GoogleTFSecretKey") = If(IsDBNull(dr("GoogleTFSecretKey")), Nothing, dr("GoogleTFSecretKey"))
                session("OTPSecretKey") = dr("OTPSecretKey").ToString()
            Next
        End Sub
    End Module
End Namespace
