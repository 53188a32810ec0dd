' Shared LDAP plumbing of the stand-ins for System.DirectoryServices, .Protocols and .AccountManagement:
' connects and binds with Novell.Directory.Ldap (TLS on 636), searches, and types values by the schema.
Imports Nv = Novell.Directory.Ldap

Friend Module LdapClient
    ' lDAPDisplayName -> attributeSyntax, read from the directory's schema once per attribute.
    Private ReadOnly Syntaxes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Function Open(host As String, port As Integer, ssl As Boolean, user As String, password As String) As Nv.LdapConnection
        Dim conn As New Nv.LdapConnection()
        conn.SecureSocketLayer = ssl
        conn.Connect(host, port)
        Try
            ' A simple bind; the directory accepts "DOMAIN\user" as the bind name.
            conn.Bind(3, user, password)
        Catch ex As Nv.LdapException When ex.ResultCode = Nv.LdapException.INVALID_CREDENTIALS
            Close(conn)
            Throw New System.Runtime.InteropServices.COMException("The user name or password is incorrect." & vbCrLf, &H8007052E)
        End Try
        Return conn
    End Function

    ' Novell's Disconnect closes the TLS stream under its reader thread, and any failed read there (a
    ' disposed or interrupted stream) escapes that thread and ends the process. So the Unbind goes first,
    ' written here: the server then closes the connection, the reader stops at end of stream, and
    ' Disconnect has nothing left to close.
    Sub Close(conn As Nv.LdapConnection)
        Const Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim inner = GetType(Nv.LdapConnection).GetField("conn", Flags).GetValue(conn)
        Dim output = TryCast(inner.GetType().GetField("out_Renamed", Flags).GetValue(inner), IO.Stream)
        Dim reader = TryCast(inner.GetType().GetField("reader", Flags).GetValue(inner), Threading.Thread)
        If output IsNot Nothing AndAlso reader IsNot Nothing AndAlso reader.IsAlive Then
            Try
                output.Write({&H30, 5, 2, 1, &H7F, &H42, 0}, 0, 7) ' UnbindRequest, message ID 127
                output.Flush()
                reader.Join(5000)
            Catch ex As Exception
            End Try
        End If
        conn.Disconnect()
    End Sub

    Function RootDse(conn As Nv.LdapConnection, name As String) As String
        Return conn.Read("", {name}).getAttribute(name).StringValue
    End Function

    ' Entries of a search; continuation references (other partitions) are skipped.
    Function Search(conn As Nv.LdapConnection, base As String, scope As Integer, filter As String, attrs As String(), controls As Nv.LdapControl()) As List(Of Nv.LdapEntry)
        Dim cons As New Nv.LdapSearchConstraints()
        If controls IsNot Nothing Then cons.setControls(controls)
        Dim results = conn.Search(base, scope, filter, attrs, False, cons)
        Dim list As New List(Of Nv.LdapEntry)
        While results.hasMore()
            Try
                list.Add(results.next())
            Catch ex As Nv.LdapReferralException
            End Try
        End While
        Return list
    End Function

    ' The entry's attributes with values typed as AD's libraries give them: Integer, Long, Boolean,
    ' DateTime, Byte() or String, by the attribute's syntax in the schema.
    Function Values(conn As Nv.LdapConnection, entry As Nv.LdapEntry) As Dictionary(Of String, List(Of Object))
        Dim attrs As New List(Of Nv.LdapAttribute)
        Dim unknown As New List(Of String)
        For Each a As Nv.LdapAttribute In entry.getAttributeSet()
            attrs.Add(a)
            SyncLock Syntaxes
                If Not Syntaxes.ContainsKey(a.Name) Then unknown.Add(a.Name)
            End SyncLock
        Next
        If unknown.Count > 0 Then
            Dim filter = "(&(objectClass=attributeSchema)(|" & String.Concat(unknown.ConvertAll(Function(n) "(lDAPDisplayName=" & n & ")")) & "))"
            Dim found = Search(conn, RootDse(conn, "schemaNamingContext"), Nv.LdapConnection.SCOPE_ONE, filter, {"lDAPDisplayName", "attributeSyntax"}, Nothing)
            SyncLock Syntaxes
                For Each n In unknown
                    Syntaxes(n) = ""
                Next
                For Each s In found
                    Syntaxes(s.getAttribute("lDAPDisplayName").StringValue) = s.getAttribute("attributeSyntax").StringValue
                Next
            End SyncLock
        End If
        Dim result As New Dictionary(Of String, List(Of Object))(StringComparer.OrdinalIgnoreCase)
        For Each a In attrs
            Dim syntax As String
            SyncLock Syntaxes
                syntax = Syntaxes(a.Name)
            End SyncLock
            Dim list As New List(Of Object)
            For Each v As SByte() In a.ByteValueArray
                list.Add(Typed(syntax, ToBytes(v)))
            Next
            result(a.Name) = list
        Next
        Return result
    End Function

    Private Function Typed(syntax As String, bytes As Byte()) As Object
        Select Case syntax
            Case "2.5.5.10", "2.5.5.15", "2.5.5.17" ' octet string, security descriptor, SID
                Return bytes
        End Select
        Dim text = System.Text.Encoding.UTF8.GetString(bytes)
        Select Case syntax
            Case "2.5.5.9" : Return Integer.Parse(text, Globalization.CultureInfo.InvariantCulture)
            Case "2.5.5.16" : Return Long.Parse(text, Globalization.CultureInfo.InvariantCulture)
            Case "2.5.5.8" : Return text = "TRUE"
            Case "2.5.5.11" : Return DateTime.ParseExact(text, "yyyyMMddHHmmss.0Z", Globalization.CultureInfo.InvariantCulture,
                                    Globalization.DateTimeStyles.AssumeUniversal Or Globalization.DateTimeStyles.AdjustToUniversal)
        End Select
        Return text
    End Function

    ' A value to write: bytes as they are, Booleans as TRUE/FALSE, anything else as its invariant text.
    Function ToLdapValue(value As Object) As SByte()
        If TypeOf value Is Byte() Then Return ToSBytes(DirectCast(value, Byte()))
        Dim text = If(TypeOf value Is Boolean, If(CBool(value), "TRUE", "FALSE"), Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
        Return ToSBytes(System.Text.Encoding.UTF8.GetBytes(text))
    End Function

    Function ToBytes(values As SByte()) As Byte()
        Dim b(values.Length - 1) As Byte
        Buffer.BlockCopy(values, 0, b, 0, values.Length)
        Return b
    End Function

    Function ToSBytes(values As Byte()) As SByte()
        Dim b(values.Length - 1) As SByte
        Buffer.BlockCopy(values, 0, b, 0, values.Length)
        Return b
    End Function
End Module
