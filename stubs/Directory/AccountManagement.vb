' Stands in for System.DirectoryServices.AccountManagement (PrincipalContext, UserPrincipal.FindByIdentity and the
' members the page reads), over Novell.Directory.Ldap (Mono has no AccountManagement).
Imports System.DirectoryServices
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports Nv = Novell.Directory.Ldap

Namespace System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
    End Enum

    <Flags>
    Public Enum ContextOptions
        Negotiate = 1
        SimpleBind = 2
        SecureSocketLayer = 4
    End Enum

    Public Enum IdentityType
        SamAccountName = 0
    End Enum

    Public Class PrincipalContext
        Implements IDisposable

        Friend ReadOnly Root As DirectoryEntry

        ' name: "host:port"; container Nothing means the domain's default naming context. The credentials are
        ' checked here (a simple bind of DOMAIN\user; over TLS with SecureSocketLayer).
        Public Sub New(contextType As ContextType, name As String, container As String, options As ContextOptions, userName As String, password As String)
            ' contextType is ignored and options only chooses TLS: every context, Machine
            ' included, is a simple LDAP bind through LdapClient.Open. This differs from the real
            ' class, where Machine uses the local account store and Negotiate uses Kerberos or
            ' NTLM.
            Root = New DirectoryEntry("LDAP://" & name & If(container Is Nothing, "", "/" & container), userName, password,
                                      If((options And ContextOptions.SecureSocketLayer) <> 0, AuthenticationTypes.Encryption, AuthenticationTypes.Secure))
            Root.Connection()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Root.Dispose()
        End Sub
    End Class

    Public Class UserPrincipal
        Implements IDisposable

        Private Shared ReadOnly Loaded As String() = {"sAMAccountName", "displayName", "givenName", "sn", "objectSid", "badPwdCount",
            "userAccountControl", "lastLogon", "pwdLastSet", "lockoutTime", "msDS-User-Account-Control-Computed", "nTSecurityDescriptor"}
        Private Shared ReadOnly ChangePasswordRight As New Guid("ab721a53-1e2f-11d0-9819-00aa0040529b")

        Private ReadOnly context As PrincipalContext
        Private ReadOnly dn As String
        Private ReadOnly values As Dictionary(Of String, List(Of Object))
        Private underlying As DirectoryEntry

        Private Sub New(context As PrincipalContext, dn As String, values As Dictionary(Of String, List(Of Object)))
            Me.context = context
            Me.dn = dn
            Me.values = values
        End Sub

        ' The user with that sAMAccountName under the context's container, or Nothing.
        Public Shared Function FindByIdentity(context As PrincipalContext, identityType As IdentityType, identityValue As String) As UserPrincipal
            Dim escaped As New Text.StringBuilder()
            For Each c In identityValue
                If c = "\"c OrElse c = "*"c OrElse c = "("c OrElse c = ")"c OrElse c = ChrW(0) Then escaped.Append("\" & AscW(c).ToString("x2")) Else escaped.Append(c)
            Next
            Dim conn = context.Root.Connection()
            ' The SD flags control asks for the DACL only, which the account may read.
            Dim sdFlags As New Nv.LdapControl("1.2.840.113556.1.4.801", True, LdapClient.ToSBytes(Protocols.BerConverter.Encode("{i}", 4)))
            Dim filter = "(&(objectCategory=person)(objectClass=user)(sAMAccountName=" & escaped.ToString() & "))"
            ' identityType is ignored and the value is always matched as sAMAccountName; when
            ' several entries match, the first is returned, whereas the real FindByIdentity throws
            ' MultipleMatchesException.
            For Each e In LdapClient.Search(conn, context.Root.DistinguishedName, Nv.LdapConnection.SCOPE_SUB, filter, Loaded, {sdFlags})
                Return New UserPrincipal(context, e.DN, LdapClient.Values(conn, e))
            Next
            Return Nothing
        End Function

        Private Function First(name As String) As Object
            Return If(values.ContainsKey(name) AndAlso values(name).Count > 0, values(name)(0), Nothing)
        End Function

        Private Function Number(name As String) As Long
            Dim v = First(name)
            Return If(v Is Nothing, 0L, CLng(v))
        End Function

        ' A FILETIME attribute as a UTC date; Nothing when 0 or absent.
        Private Function FileTime(name As String) As DateTime?
            Dim v = Number(name)
            If v <= 0 OrElse v = Long.MaxValue Then Return Nothing
            Return DateTime.FromFileTimeUtc(v)
        End Function

        Public ReadOnly Property SamAccountName As String
            Get
                Return CStr(First("sAMAccountName"))
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return CStr(First("displayName"))
            End Get
        End Property

        Public ReadOnly Property GivenName As String
            Get
                Return CStr(First("givenName"))
            End Get
        End Property

        Public ReadOnly Property Surname As String
            Get
                Return CStr(First("sn"))
            End Get
        End Property

        Public ReadOnly Property Sid As SecurityIdentifier
            Get
                Return New SecurityIdentifier(DirectCast(First("objectSid"), Byte()), 0)
            End Get
        End Property

        Public ReadOnly Property BadLogonCount As Integer
            Get
                Return CInt(Number("badPwdCount"))
            End Get
        End Property

        Public ReadOnly Property Enabled As Boolean?
            Get
                Return (Number("userAccountControl") And 2) = 0
            End Get
        End Property

        Public ReadOnly Property PasswordNeverExpires As Boolean
            Get
                Return (Number("userAccountControl") And &H10000) <> 0
            End Get
        End Property

        ' Set when the DACL denies the User-Change-Password right to Everyone or to SELF.
        Public ReadOnly Property UserCannotChangePassword As Boolean
            Get
                Dim sd = First("nTSecurityDescriptor")
                If sd Is Nothing Then Return False
                Dim dacl = New RawSecurityDescriptor(DirectCast(sd, Byte()), 0).DiscretionaryAcl
                If dacl Is Nothing Then Return False
                For Each ace As GenericAce In dacl
                    Dim o = TryCast(ace, ObjectAce)
                    If o IsNot Nothing AndAlso o.AceQualifier = AceQualifier.AccessDenied AndAlso
                       (o.ObjectAceFlags And ObjectAceFlags.ObjectAceTypePresent) <> 0 AndAlso o.ObjectAceType = ChangePasswordRight AndAlso
                       (o.SecurityIdentifier.Value = "S-1-1-0" OrElse o.SecurityIdentifier.Value = "S-1-5-10") Then Return True
                Next
                Return False
            End Get
        End Property

        Public ReadOnly Property LastLogon As DateTime?
            Get
                Return FileTime("lastLogon")
            End Get
        End Property

        Public ReadOnly Property LastPasswordSet As DateTime?
            Get
                Return FileTime("pwdLastSet")
            End Get
        End Property

        Public ReadOnly Property AccountLockoutTime As DateTime?
            Get
                Return FileTime("lockoutTime")
            End Get
        End Property

        ' The directory's computed lockout state (UF_LOCKOUT in msDS-User-Account-Control-Computed).
        Public Function IsAccountLockedOut() As Boolean
            Return (Number("msDS-User-Account-Control-Computed") And &H10) <> 0
        End Function

        Public Function GetUnderlyingObject() As Object
            If underlying Is Nothing Then underlying = context.Root.Child(dn)
            Return underlying
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If underlying IsNot Nothing Then underlying.Dispose()
        End Sub
    End Class
End Namespace
