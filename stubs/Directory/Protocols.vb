' Stands in for System.DirectoryServices.Protocols (LdapConnection, ModifyRequest with controls, BerConverter,
' DirectoryOperationException), the members the page calls, over Novell.Directory.Ldap (Mono's throws NotImplementedException).
Imports Nv = Novell.Directory.Ldap

Namespace System.DirectoryServices.Protocols

    Public Enum AuthType
        Anonymous = 0
        Basic = 1
        Negotiate = 2
    End Enum

    Public Enum DirectoryAttributeOperation
        Add = 0
        Delete = 1
        Replace = 2
    End Enum

    ' The LDAP result codes (RFC 4511) under the names AD's library gives them.
    Public Enum ResultCode
        Success = 0
        OperationsError = 1
        ProtocolError = 2
        TimeLimitExceeded = 3
        SizeLimitExceeded = 4
        CompareFalse = 5
        CompareTrue = 6
        AuthMethodNotSupported = 7
        StrongAuthRequired = 8
        ReferralV2 = 9
        Referral = 10
        AdminLimitExceeded = 11
        UnavailableCriticalExtension = 12
        ConfidentialityRequired = 13
        SaslBindInProgress = 14
        NoSuchAttribute = 16
        UndefinedAttributeType = 17
        InappropriateMatching = 18
        ConstraintViolation = 19
        AttributeOrValueExists = 20
        InvalidAttributeSyntax = 21
        NoSuchObject = 32
        AliasProblem = 33
        InvalidDNSyntax = 34
        AliasDereferencingProblem = 36
        InappropriateAuthentication = 48
        InsufficientAccessRights = 50
        Busy = 51
        Unavailable = 52
        UnwillingToPerform = 53
        LoopDetect = 54
        SortControlMissing = 60
        OffsetRangeError = 61
        NamingViolation = 64
        ObjectClassViolation = 65
        NotAllowedOnNonLeaf = 66
        NotAllowedOnRdn = 67
        EntryAlreadyExists = 68
        ObjectClassModificationsProhibited = 69
        ResultsTooLarge = 70
        AffectsMultipleDsas = 71
        VirtualListViewError = 76
        Other = 80
    End Enum

    Public Class LdapSessionOptions
        Public Property SecureSocketLayer As Boolean
        ''' <summary>
        ''' Neither Bind nor SendRequest reads this value, unlike the library, where setting it
        ''' changes the LDAP protocol version of the session.
        ''' </summary>
        Public Property ProtocolVersion As Integer = 3
    End Class

    Public Class LdapConnection
        Implements IDisposable

        Private ReadOnly host As String
        Private ReadOnly port As Integer = 389
        Private conn As Nv.LdapConnection

        Public ReadOnly Property SessionOptions As New LdapSessionOptions()
        ''' <summary>
        ''' This stub never reads this value: Bind does the same simple bind whatever it holds,
        ''' where the library chooses the bind method from it.
        ''' </summary>
        Public Property AuthType As AuthType = AuthType.Negotiate

        ' server: "host" or "host:port".
        Public Sub New(server As String)
            Dim colon = server.LastIndexOf(":"c)
            If colon >= 0 Then
                port = Integer.Parse(server.Substring(colon + 1))
                server = server.Substring(0, colon)
            End If
            host = server
        End Sub

        ' Novell's client has no Negotiate: the credential is sent as a simple bind of DOMAIN\user,
        ' which the directory accepts (over TLS when SecureSocketLayer is set).
        Public Sub Bind(newCredential As Net.NetworkCredential)
            Dim user = If(String.IsNullOrEmpty(newCredential.Domain), newCredential.UserName, newCredential.Domain & "\" & newCredential.UserName)
            If conn IsNot Nothing Then LdapClient.Close(conn)
            conn = LdapClient.Open(host, port, SessionOptions.SecureSocketLayer, user, newCredential.Password)
        End Sub

        ' Sends a ModifyRequest with its controls; a failure throws DirectoryOperationException with the
        ' server's result code and error text.
        Public Function SendRequest(request As DirectoryRequest) As DirectoryResponse
            ' Only a ModifyRequest is handled, and any other request fails this cast with
            ' InvalidCastException, where the library also sends searches, adds, deletes and other
            ' requests.
            Dim modify = DirectCast(request, ModifyRequest)
            Dim mods As New List(Of Nv.LdapModification)
            For Each m In modify.Modifications
                Dim attr As New Nv.LdapAttribute(m.Name)
                For Each v In m.Values
                    attr.addValue(LdapClient.ToLdapValue(v))
                Next
                mods.Add(New Nv.LdapModification(CInt(m.Operation), attr))
            Next
            Dim cons As New Nv.LdapConstraints()
            If modify.Controls.Count > 0 Then
                cons.setControls(modify.Controls.ConvertAll(Function(c) New Nv.LdapControl(c.Type, c.IsCritical, LdapClient.ToSBytes(c.GetValue()))).ToArray())
            End If
            Try
                ' Only Bind sets conn, so a request sent before Bind throws NullReferenceException
                ' here, while the library's connection binds by itself first while AutoBind is on.
                conn.Modify(modify.DistinguishedName, mods.ToArray(), cons)
            Catch ex As Nv.LdapException
                Throw New DirectoryOperationException(New ModifyResponse(CType(ex.ResultCode, ResultCode), ex.LdapErrorMessage), ex.Message)
            End Try
            Return New ModifyResponse(ResultCode.Success, "")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If conn IsNot Nothing Then LdapClient.Close(conn)
            conn = Nothing
        End Sub
    End Class

    Public MustInherit Class DirectoryRequest
        Public ReadOnly Property Controls As New List(Of DirectoryControl)
    End Class

    Public Class ModifyRequest
        Inherits DirectoryRequest

        Public Property DistinguishedName As String
        Public ReadOnly Property Modifications As New List(Of DirectoryAttributeModification)

        Public Sub New(distinguishedName As String, ParamArray modifications As DirectoryAttributeModification())
            Me.DistinguishedName = distinguishedName
            Me.Modifications.AddRange(modifications)
        End Sub
    End Class

    Public Class DirectoryAttributeModification
        Friend ReadOnly Values As New List(Of Object)

        Public Property Name As String
        Public Property Operation As DirectoryAttributeOperation = DirectoryAttributeOperation.Replace

        Public Function Add(value As Byte()) As Integer
            Values.Add(value)
            Return Values.Count - 1
        End Function
    End Class

    Public Class DirectoryControl
        Private ReadOnly value As Byte()

        Public ReadOnly Property Type As String
        Public ReadOnly Property IsCritical As Boolean

        ' serverSide: every control here goes to the server.
        Public Sub New(type As String, value As Byte(), isCritical As Boolean, serverSide As Boolean)
            Me.Type = type
            Me.value = value
            Me.IsCritical = isCritical
        End Sub

        Public Function GetValue() As Byte()
            Return value
        End Function
    End Class

    Public MustInherit Class DirectoryResponse
        Public ReadOnly Property ResultCode As ResultCode
        Public ReadOnly Property ErrorMessage As String

        Protected Sub New(resultCode As ResultCode, errorMessage As String)
            Me.ResultCode = resultCode
            Me.ErrorMessage = errorMessage
        End Sub
    End Class

    Public Class ModifyResponse
        Inherits DirectoryResponse

        Friend Sub New(resultCode As ResultCode, errorMessage As String)
            MyBase.New(resultCode, errorMessage)
        End Sub
    End Class

    Public Class DirectoryOperationException
        Inherits Exception

        Public ReadOnly Property Response As DirectoryResponse

        Public Sub New(response As DirectoryResponse, message As String)
            MyBase.New(message)
            Me.Response = response
        End Sub
    End Class

    Public Class BerConverter
        ' BER encoding for the format codes "{" "}" (SEQUENCE) and "i" (INTEGER).
        Public Shared Function Encode(format As String, ParamArray value As Object()) As Byte()
            Dim outer As New Stack(Of List(Of Byte))
            Dim current As New List(Of Byte)
            Dim next_ = 0
            For Each c In format
                Select Case c
                    Case "{"c
                        outer.Push(current)
                        current = New List(Of Byte)
                    Case "}"c
                        Dim content = current.ToArray()
                        current = outer.Pop()
                        AddElement(current, &H30, content)
                    Case "i"c
                        Dim n = CInt(value(next_))
                        next_ += 1
                        Dim bytes As New List(Of Byte)(BitConverter.GetBytes(n))
                        bytes.Reverse()
                        ' Shortest two's-complement form.
                        While bytes.Count > 1 AndAlso ((bytes(0) = 0 AndAlso bytes(1) < &H80) OrElse (bytes(0) = &HFF AndAlso bytes(1) >= &H80))
                            bytes.RemoveAt(0)
                        End While
                        AddElement(current, 2, bytes.ToArray())
                    Case Else
                        ' The library also encodes other format codes, such as octet strings and
                        ' character strings, but this stub refuses them.
                        Throw New ArgumentException("BER format character '" & c & "' is not supported.")
                End Select
            Next
            Return current.ToArray()
        End Function

        Private Shared Sub AddElement(target As List(Of Byte), tag As Byte, content As Byte())
            target.Add(tag)
            If content.Length < &H80 Then
                target.Add(CByte(content.Length))
            Else
                Dim len As New List(Of Byte)(BitConverter.GetBytes(content.Length))
                len.Reverse()
                While len(0) = 0
                    len.RemoveAt(0)
                End While
                target.Add(CByte(&H80 Or len.Count))
                target.AddRange(len)
            End If
            target.AddRange(content)
        End Sub
    End Class
End Namespace
