' The rules of the portal's own modules that the OTP secret and the authenticator key rest on.
Public Class ModuleTests
    <Fact>
    Public Sub GenerateGivesBase32SecretsOfTheRequestedLength()
        ' The page's two calls: 16 characters for Google-compatible OTP, 32 for the others.
        For Each length In {16, 32}
            Dim secret As String = Passwordstate.RandomPassword.Generate(True, False, length, length, False, True, True, False, False, False, "", False, "", 1, 8, "P", "D", 0, "0189", False, "")
            Assert.Matches("^[A-Z2-7]{" & length & "}$", secret)
        Next
    End Sub

    <Fact>
    Public Sub Base32EncodeFollowsRfc4648()
        Dim vectors As New Dictionary(Of String, String) From {
            {"", ""}, {"f", "MY======"}, {"fo", "MZXQ===="}, {"foo", "MZXW6==="},
            {"foob", "MZXW6YQ="}, {"fooba", "MZXW6YTB"}, {"foobar", "MZXW6YTBOI======"}}
        For Each v In vectors
            Assert.Equal(v.Value, TwoFactor.Transcoder.Base32Encode(System.Text.Encoding.ASCII.GetBytes(v.Key)))
        Next
    End Sub
End Class
