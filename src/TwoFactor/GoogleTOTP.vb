' Authenticator (TOTP) secrets.
Namespace TwoFactor
    Public Class GoogleTOTP
        ''' <summary>A new random 80-bit authenticator secret (16 Base32 characters), as the page stores it.</summary>
        Public Function GenerateEncryptedGoogleTFSecretKey() As Byte()
            Dim key(9) As Byte
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                rng.GetBytes(key)
            End Using
            Return key
        End Function
    End Class
End Namespace
