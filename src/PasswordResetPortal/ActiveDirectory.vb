' The portal's domains: privileged account, event-log account and domain controller list.
Namespace PasswordResetPortal
    Public Module ActiveDirectory
        Public Function QueryDomainAndPrivAccount(ByVal netBIOS As String) As DataTable
            Return Passwordstate.Database.Query("SELECT UserName, Password, ADDomainLDAP, ADDomainNetBIOS, FQDN, DomainControllerFQDN FROM Domains " &
                "WHERE lower(ADDomainNetBIOS) = lower(@p0)", netBIOS)
        End Function

        ''' <summary>The controller list (a name a line) and the event-log account; no rows when none are listed.</summary>
        Public Function QueryDomainControllers(ByVal netBIOS As String) As DataTable
            Return Passwordstate.Database.Query("SELECT DomainControllers, EventLogUserName AS UserName, EventLogPassword AS Password FROM Domains " &
                "WHERE lower(ADDomainNetBIOS) = lower(@p0) AND COALESCE(DomainControllers, '') <> ''", netBIOS)
        End Function
    End Module
End Namespace
