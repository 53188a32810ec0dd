' Stands in for System.DirectoryServices (DirectoryEntry, DirectorySearcher, SearchResult), the members the
' page calls, over Novell.Directory.Ldap (Mono's own System.DirectoryServices ignores SSL and DN-less paths).
Imports Nv = Novell.Directory.Ldap

Namespace System.DirectoryServices

    <Flags>
    Public Enum AuthenticationTypes
        None = 0
        Secure = 1
        Encryption = 2
    End Enum

    Public Enum SearchScope
        Base = 0
        OneLevel = 1
        Subtree = 2
    End Enum

    Public Class DirectoryEntry
        Implements IDisposable

        Private ReadOnly host As String
        ''' <summary>
        ''' With the Encryption flag and no port in the path, the connection still goes to 389,
        ''' whereas ADSI over SSL defaults to 636.
        ''' </summary>
        Private ReadOnly port As Integer = 389
        Private ReadOnly user As String
        Private ReadOnly password As String
        Private dn As String
        Private conn As Nv.LdapConnection
        Private props As PropertyCollection

        Public Property AuthenticationType As AuthenticationTypes

        ''' <summary>
        ''' Leaves no server or credentials to bind with, unlike the real parameterless
        ''' DirectoryEntry, which binds to the root of the current domain.
        ''' </summary>
        Public Sub New()
        End Sub

        ' path: LDAP://host[:port][/DN]; with no DN the entry is the domain (RootDSE defaultNamingContext).
        Public Sub New(path As String, username As String, password As String, authenticationType As AuthenticationTypes)
            Dim rest = path.Substring(path.IndexOf("://", StringComparison.Ordinal) + 3)
            Dim slash = rest.IndexOf("/"c)
            If slash >= 0 Then
                dn = rest.Substring(slash + 1)
                rest = rest.Substring(0, slash)
            End If
            Dim colon = rest.LastIndexOf(":"c)
            If colon >= 0 Then
                port = Integer.Parse(rest.Substring(colon + 1))
                rest = rest.Substring(0, colon)
            End If
            host = rest
            user = username
            Me.password = password
            Me.AuthenticationType = authenticationType
        End Sub

        Friend Function Child(childDn As String) As DirectoryEntry
            Return New DirectoryEntry("LDAP://" & host & ":" & port & "/" & childDn, user, password, AuthenticationType)
        End Function

        ' Binds on first use, as ADSI does; SSL only with the Encryption flag, whatever the port.
        Friend Function Connection() As Nv.LdapConnection
            If conn Is Nothing Then
                ' Only Encryption is read: Secure does not change the bind, which LdapClient.Open
                ' always makes as a simple bind, whereas ADSI authenticates with Negotiate when
                ' Secure is set.
                conn = LdapClient.Open(host, port, (AuthenticationType And AuthenticationTypes.Encryption) <> 0, user, password)
                If String.IsNullOrEmpty(dn) Then dn = LdapClient.RootDse(conn, "defaultNamingContext")
            End If
            Return conn
        End Function

        Friend ReadOnly Property DistinguishedName As String
            Get
                Connection()
                Return dn
            End Get
        End Property

        Public ReadOnly Property Properties As PropertyCollection
            Get
                If props Is Nothing Then
                    Dim c = Connection()
                    props = New PropertyCollection(LdapClient.Values(c, c.Read(dn)))
                End If
                Return props
            End Get
        End Property

        ' objectGUID as hex; Nothing for an entry with no path.
        Public ReadOnly Property NativeGuid As String
            Get
                If host Is Nothing Then Return Nothing
                Return BitConverter.ToString(DirectCast(Properties("objectGUID").Value, Byte())).Replace("-", "").ToLowerInvariant()
            End Get
        End Property

        Public Sub InvokeSet(propertyName As String, ParamArray args As Object())
            Properties(propertyName).SetValues(args)
        End Sub

        ' Sends one modify with a Replace (or Delete when emptied) of each changed attribute.
        Public Sub CommitChanges()
            If props Is Nothing Then Return
            Dim mods As New List(Of Nv.LdapModification)
            For Each pair In props.Changed()
                Dim attr As New Nv.LdapAttribute(pair.Key)
                For Each v In pair.Value
                    attr.addValue(LdapClient.ToLdapValue(v))
                Next
                mods.Add(New Nv.LdapModification(If(pair.Value.Count = 0, Nv.LdapModification.DELETE, Nv.LdapModification.REPLACE), attr))
            Next
            If mods.Count > 0 Then Connection().Modify(dn, mods.ToArray())
            props = Nothing
        End Sub

        Public Sub Close()
            If conn IsNot Nothing Then LdapClient.Close(conn)
            conn = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class PropertyCollection
        Private ReadOnly items As New Dictionary(Of String, PropertyValueCollection)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(values As Dictionary(Of String, List(Of Object)))
            For Each pair In values
                items(pair.Key) = New PropertyValueCollection(pair.Value)
            Next
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As PropertyValueCollection
            Get
                If Not items.ContainsKey(propertyName) Then items(propertyName) = New PropertyValueCollection(New List(Of Object))
                Return items(propertyName)
            End Get
        End Property

        Public Function Contains(propertyName As String) As Boolean
            Return items.ContainsKey(propertyName) AndAlso items(propertyName).Values.Count > 0
        End Function

        Friend Function Changed() As List(Of KeyValuePair(Of String, List(Of Object)))
            Dim list As New List(Of KeyValuePair(Of String, List(Of Object)))
            For Each pair In items
                If pair.Value.IsChanged Then list.Add(New KeyValuePair(Of String, List(Of Object))(pair.Key, pair.Value.Values))
            Next
            Return list
        End Function
    End Class

    Public Class PropertyValueCollection
        Friend Values As List(Of Object)
        Friend IsChanged As Boolean

        Friend Sub New(values As List(Of Object))
            Me.Values = values
        End Sub

        ' One value as itself, several as an Object(), none as Nothing.
        Public Property Value As Object
            Get
                If Values.Count = 0 Then Return Nothing
                If Values.Count = 1 Then Return Values(0)
                Return Values.ToArray()
            End Get
            Set(value As Object)
                If value Is Nothing Then
                    SetValues(New Object() {})
                ElseIf TypeOf value Is Object() Then
                    SetValues(DirectCast(value, Object()))
                Else
                    SetValues(New Object() {value})
                End If
            End Set
        End Property

        Friend Sub SetValues(newValues As Object())
            Values = New List(Of Object)(newValues)
            IsChanged = True
        End Sub
    End Class

    Public Class DirectorySearcher
        Implements IDisposable

        Public Property SearchRoot As DirectoryEntry
        Public Property Filter As String = "(objectClass=*)"
        Public Property SearchScope As SearchScope = SearchScope.Subtree
        Public ReadOnly Property PropertiesToLoad As New Global.System.Collections.Specialized.StringCollection()

        Public Sub New(searchRoot As DirectoryEntry)
            Me.SearchRoot = searchRoot
        End Sub

        Public Sub New(searchRoot As DirectoryEntry, filter As String, propertiesToLoad As String(), scope As SearchScope)
            Me.SearchRoot = searchRoot
            Me.Filter = filter
            Me.PropertiesToLoad.AddRange(propertiesToLoad)
            SearchScope = scope
        End Sub

        ' The first entry matching Filter under SearchRoot, or Nothing.
        Public Function FindOne() As SearchResult
            Dim conn = SearchRoot.Connection()
            Dim attrs As String() = Nothing
            If PropertiesToLoad.Count > 0 Then
                ReDim attrs(PropertiesToLoad.Count - 1)
                PropertiesToLoad.CopyTo(attrs, 0)
            End If
            For Each e In LdapClient.Search(conn, SearchRoot.DistinguishedName, CInt(SearchScope), Filter, attrs, Nothing)
                Return New SearchResult(SearchRoot, e.DN, LdapClient.Values(conn, e))
            Next
            Return Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class SearchResult
        Private ReadOnly root As DirectoryEntry
        Private ReadOnly dn As String

        Public ReadOnly Property Properties As ResultPropertyCollection

        Friend Sub New(root As DirectoryEntry, dn As String, values As Dictionary(Of String, List(Of Object)))
            Me.root = root
            Me.dn = dn
            Properties = New ResultPropertyCollection(values)
        End Sub

        ' The found entry, with the search root's server and credentials.
        Public Function GetDirectoryEntry() As DirectoryEntry
            Return root.Child(dn)
        End Function
    End Class

    Public Class ResultPropertyCollection
        Private ReadOnly values As Dictionary(Of String, List(Of Object))

        Friend Sub New(values As Dictionary(Of String, List(Of Object)))
            Me.values = values
        End Sub

        Default Public ReadOnly Property Item(name As String) As ResultPropertyValueCollection
            Get
                Return New ResultPropertyValueCollection(If(values.ContainsKey(name), values(name), New List(Of Object)))
            End Get
        End Property

        Public Function Contains(propertyName As String) As Boolean
            Return values.ContainsKey(propertyName)
        End Function
    End Class

    Public Class ResultPropertyValueCollection
        Private ReadOnly values As List(Of Object)

        Friend Sub New(values As List(Of Object))
            Me.values = values
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return values(index)
            End Get
        End Property
    End Class
End Namespace
