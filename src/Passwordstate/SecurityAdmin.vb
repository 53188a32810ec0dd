' Security-admin roles of the portal's administrators.
Namespace Passwordstate
    Public Module SecurityAdmin
        ''' <summary>Whether the signed-in account (Session("UserID")) holds the role.</summary>
        Public Function QueryIfSecurityAdminRole(ByVal role As String) As Boolean
            Dim userID As String = HttpContext.Current.Session("UserID")
            Return Database.Query("SELECT 1 FROM SecurityAdminRoles WHERE lower(UserID) = lower(@p0) AND Role = @p1", userID, role).Rows.Count > 0
        End Function
    End Module
End Namespace
