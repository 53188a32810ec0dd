Imports System.Data
Imports Mono.Data.Sqlite

' The portal's database and the stand-in domain controller, read and changed by the tests around their requests.
Public Module Portal
    Public ReadOnly RepoRoot As String = IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Portal).Assembly.Location), "..", "..", "..", ".."))
    Public ReadOnly DatabasePath As String = IO.Path.Combine(RepoRoot, "src", "App_Data", "portal.db")

    Public Function Query(ByVal sql As String, ParamArray args As Object()) As DataTable
        Using con As New SqliteConnection("Data Source=" & DatabasePath & ";Version=3;")
            con.Open()
            Using cmd As New SqliteCommand(sql, con)
                For i As Integer = 0 To args.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, args(i))
                Next
                Dim dt As New DataTable()
                Using r = cmd.ExecuteReader() : dt.Load(r) : End Using
                Return dt
            End Using
        End Using
    End Function

    ' Form fields to change in a postback, given as name, value, name, value...
    Public Function Changes(ParamArray pairs As String()) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            d(pairs(i)) = pairs(i + 1)
        Next
        Return d
    End Function

    Public Sub Execute(ByVal sql As String, ParamArray args As Object())
        Query(sql, args).Dispose()
    End Sub

    Public Function Scalar(ByVal sql As String, ParamArray args As Object()) As Object
        Dim dt As DataTable = Query(sql, args)
        Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0)(0))
    End Function

    Private Function Ldap(ByVal tool As String, ByVal args As String) As String
        Dim psi As New ProcessStartInfo(tool, "-x -H ldaps://localhost " & args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.EnvironmentVariables("LDAPTLS_REQCERT") = "never"
        Using p As Process = Process.Start(psi)
            Dim output As String = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return If(p.ExitCode = 0, output, Nothing)
        End Using
    End Function

    ' Whether the domain accepts a simple bind as CORP\user with that password.
    Public Function CanBind(ByVal user As String, ByVal password As String) As Boolean
        Return Ldap("ldapsearch", "-D ""CORP\" & user & """ -w """ & password & """ -s base -b """" dn") IsNot Nothing
    End Function

    ' One attribute of a domain account, read as the domain's administrator ("" when absent).
    Public Function DirectoryValue(ByVal user As String, ByVal attr As String) As String
        Dim output As String = Ldap("ldapsearch", "-D ""CORP\Administrator"" -w ""Adm1n!Passw0rd"" -b DC=corp,DC=test -LLL ""(sAMAccountName=" & user & ")"" " & attr)
        Dim m = Text.RegularExpressions.Regex.Match(output, "^" & attr & ": (.*)$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return If(m.Success, m.Groups(1).Value.Trim(), "")
    End Function
End Module

' Each site test starts from the sample data: the database and the controllers' logs as the start command loads them.
Public MustInherit Class SiteTest
    Protected Sub New()
        Using p As Process = Process.Start(New ProcessStartInfo("bash", "-c ""source host/env.sh && load_data""") With {.WorkingDirectory = RepoRoot, .UseShellExecute = False})
            p.WaitForExit()
        End Using
    End Sub
End Class

Public Module Directory
    ' Locks a domain account out the way a user does: wrong passwords past the domain's lockout threshold.
    Public Sub LockOut(ByVal user As String)
        For i As Integer = 1 To 6
            CanBind(user, "Wrong!Passw0rd" & i)
        Next
    End Sub
End Module
