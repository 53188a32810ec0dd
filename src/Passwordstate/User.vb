' User ID helpers.
Namespace Passwordstate
    Public Module User
        ''' <summary>The domain part of DOMAIN\user: "corp\jdoe" gives "corp"; "" without a backslash.</summary>
        Public Function GetDomainNetBIOSFromUserID(ByVal userID As String) As String
            Dim i As Integer = userID.IndexOf("\"c)
            Return If(i < 0, "", userID.Substring(0, i))
        End Function
    End Module
End Namespace
