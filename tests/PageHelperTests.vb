Imports System.DirectoryServices
Imports System.DirectoryServices.Protocols
Imports System.Net

' The page's public helpers, called as ResetUserPassword and the page call them, against the domain controller.
Public Class PageHelperTests
    ''' <summary>
    ''' Derives from the page class so a test can create it without a request; Mask passes through
    ''' to MaskPassword, and the other helpers are called on it directly.
    ''' </summary>
    Private Class PageProbe
        Inherits admin_passwordresetportal_users_edit
        Public Function Mask(ByVal text As String) As String
            Return MaskPassword(text)
        End Function
    End Class

    Private Shared Function Connect() As LdapConnection
        ' LDAP v3 over SSL on port 636 with Negotiate, bound as the privileged domain account;
        ' Bind throws if the credentials are refused, so a connection failure stops the test
        ' before any helper runs.
        Dim con As New LdapConnection("localhost:636")
        con.SessionOptions.SecureSocketLayer = True
        con.AuthType = AuthType.Negotiate
        con.SessionOptions.ProtocolVersion = 3
        con.Bind(New NetworkCredential("pradmin", "Priv!Passw0rd1", "CORP"))
        Return con
    End Function

    <Fact>
    Public Sub IsNumericAcceptsOnlyAnOptionalMinusAndDigits()
        ' An optional leading minus followed by at least one digit is accepted; the empty string,
        ' a lone minus, a decimal point, two minuses, an inner minus and letters are all refused.
        For Each ok In {"12", "-12", "0"}
            Assert.True(admin_passwordresetportal_users_edit.IsNumeric(ok), ok)
        Next
        For Each bad In {"", "-", "1.5", "--1", "1-2", "a1"}
            Assert.False(admin_passwordresetportal_users_edit.IsNumeric(bad), bad)
        Next
    End Sub

    <Fact>
    Public Sub MaskPasswordGivesOneStarPerCharacter()
        Dim page As New PageProbe()
        ' Five characters give five stars whatever the characters are, and an empty input gives an
        ' empty result.
        Assert.Equal("*****", page.Mask("ab!de"))
        Assert.Equal("", page.Mask(""))
    End Sub

    <Fact>
    Public Sub BuildBytePWDQuotesThePasswordInUtf16()
        Dim page As New PageProbe()
        ' The password is wrapped in double quotes and encoded as UTF-16LE, the form the directory
        ' takes for unicodePwd: "abc" becomes five characters, or ten bytes.
        Assert.Equal(System.Text.Encoding.Unicode.GetBytes("""abc"""), page.BuildBytePWD("abc"))
    End Sub

    <Fact>
    Public Sub PasswordChangerSetsThePasswordAndReportsSuccess()
        Dim page As New PageProbe()
        Dim dn As String = "CN=Bob Never,CN=Users,DC=corp,DC=test"
        Using con As LdapConnection = Connect()
            ' The result text starts with the status and includes the DN; CanBind afterwards
            ' proves the directory took the password by binding as that account.
            Dim result As String = page.PasswordChanger(con, dn, "Helper!Passw0rd9", True)
            Assert.StartsWith("Update pwd result: Success", result)
            Assert.Contains(dn, result)
        End Using
        Assert.True(CanBind("bnever", "Helper!Passw0rd9"))
    End Sub

    <Fact>
    Public Sub PasswordChangerReportsTheDomainsRefusalWithItsText()
        Dim page As New PageProbe()
        Using con As LdapConnection = Connect()
            ' A three-character password breaks the domain's policy, and the result code may be
            ' either of two values, so both are accepted.
            Dim result As String = page.PasswordChanger(con, "CN=Bob Never,CN=Users,DC=corp,DC=test", "abc", True)
            Assert.DoesNotContain("Success", result)
            Assert.Matches("Update pwd result: (ConstraintViolation|UnwillingToPerform)", result)
            ' The server's message follows, with the Win32 text of its hex code and the exception's message.
            Assert.Matches("\(0000052D: [^)]*check_password_restrictions[^)]*\) \[Constraint Violation\]", result)
        End Using
    End Sub

    <Fact>
    Public Sub TranslateExReportsOtherErrorsAndNothingWithoutAResult()
        Dim page As New PageProbe()
        ' A non-LDAP exception with no response gives "Error", the DN line and the message, each
        ' ended by a line feed; with neither a response nor an exception the result is empty.
        Dim result As String = page.TranslateEx(Nothing, New InvalidOperationException("server down"), "CN=x")
        Assert.Equal("Update pwd result: Error " & vbLf & vbTab & "for CN=x" & vbLf & "server down" & vbLf, result)
        Assert.Equal("", page.TranslateEx(Nothing, Nothing, "CN=x"))
    End Sub

    <Fact>
    Public Sub GetInt64ReadsOneAttributeOrMinusOne()
        Dim page As New PageProbe()
        Using entry As New DirectoryEntry("LDAP://localhost:636/CN=Carol Fixed,CN=Users,DC=corp,DC=test", "CORP\pradmin", "Priv!Passw0rd1", AuthenticationTypes.Encryption)
            ' pwdLastSet is read as a positive 64-bit value, and an attribute the entry lacks,
            ' here comment, gives -1.
            Assert.True(page.GetInt64(entry, "pwdLastSet") > 0)
            Assert.Equal(-1L, page.GetInt64(entry, "comment"))
        End Using
    End Sub
End Class
