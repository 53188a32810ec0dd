' Base32 (RFC 4648, alphabet A-Z2-7, "=" padding) for authenticator secrets.
Namespace TwoFactor
    Public Class Transcoder
        Public Shared Function Base32Encode(ByVal data As Byte()) As String
            Const alphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
            Dim sb As New System.Text.StringBuilder()
            Dim buffer As Integer = 0
            Dim bits As Integer = 0
            For Each b As Byte In data
                ' Masking to 16 bits loses nothing: fewer than 5 bits remain after each inner
                ' loop, so at most 12 bits are pending.
                buffer = ((buffer << 8) Or b) And &HFFFF
                bits += 8
                While bits >= 5
                    sb.Append(alphabet((buffer >> (bits - 5)) And 31))
                    bits -= 5
                End While
            Next
            ' Leftover bits are zero-filled into one last character, then = pads to a multiple of
            ' 8: 1 byte gives 2 characters and six =, and 10 bytes give 16 and none.
            If bits > 0 Then sb.Append(alphabet((buffer << (5 - bits)) And 31))
            While sb.Length Mod 8 <> 0
                sb.Append("="c)
            End While
            Return sb.ToString()
        End Function
    End Class
End Namespace
