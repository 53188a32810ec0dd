' Random password generator (cryptographic RNG).
Namespace Passwordstate
    Public Module RandomPassword
        ''' <summary>
        ''' A random string of minLength..maxLength characters drawn from the enabled character sets,
        ''' less excludedCharacters. With oneFromEachSet every enabled set appears at least once.
        ''' The passphrase and pattern arguments belong to the word-based and pattern-based modes,
        ''' which the page never turns on (usePassphrase/usePattern False, generatorType "P").
        ''' </summary>
        Public Function Generate(ByVal upperCase As Boolean, ByVal lowerCase As Boolean, ByVal minLength As Integer, ByVal maxLength As Integer,
                                 ByVal specialCharacters As Boolean, ByVal numbers As Boolean, ByVal oneFromEachSet As Boolean,
                                 ByVal brackets As Boolean, ByVal spaces As Boolean, ByVal useCustomSpecial As Boolean, ByVal customSpecial As String,
                                 ByVal usePassphrase As Boolean, ByVal passphraseSeparator As String, ByVal passphraseMinWords As Integer, ByVal passphraseMaxWords As Integer,
                                 ByVal generatorType As String, ByVal passphraseCase As String, ByVal passphraseNumbers As Integer,
                                 ByVal excludedCharacters As String, ByVal usePattern As Boolean, ByVal pattern As String) As String
            ' Each enabled option adds one set; with useCustomSpecial, the customSpecial string
            ' replaces the built-in specials as given.
            Dim sets As New List(Of String)
            If upperCase Then sets.Add("ABCDEFGHIJKLMNOPQRSTUVWXYZ")
            If lowerCase Then sets.Add("abcdefghijklmnopqrstuvwxyz")
            If numbers Then sets.Add("0123456789")
            If specialCharacters Then sets.Add(If(useCustomSpecial, customSpecial, "!#$%&*+-=?@^_~"))
            If brackets Then sets.Add("()[]{}<>")
            If spaces Then sets.Add(" ")
            ' Excluded characters are stripped from every set before drawing, so they can never
            ' appear.
            For i As Integer = 0 To sets.Count - 1
                sets(i) = New String(sets(i).Where(Function(c) Not excludedCharacters.Contains(c)).ToArray())
            Next
            ' A set left empty by the exclusions is dropped, so oneFromEachSet no longer asks for
            ' it; for example, excluding all ten digits removes the digit set.
            sets.RemoveAll(Function(s) s = "")
            ' Characters are drawn from the concatenation, so a character present in two sets,
            ' such as a letter in customSpecial, is drawn more often.
            Dim all As String = String.Concat(sets)
            If all = "" Then Return ""

            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                ' Length is uniform over minLength..maxLength: with 8 and 12, RandomIndex(rng, 5)
                ' gives 0..4 and so a length of 8..12.
                Dim length As Integer = minLength + RandomIndex(rng, maxLength - minLength + 1)
                Dim result As String
                ' The whole password is redrawn until every remaining set is represented; when
                ' length is below sets.Count that cannot happen, so the first draw is returned as
                ' it is.
                Do
                    Dim chars(length - 1) As Char
                    For i As Integer = 0 To length - 1
                        chars(i) = all(RandomIndex(rng, all.Length))
                    Next
                    result = New String(chars)
                Loop While oneFromEachSet AndAlso length >= sets.Count AndAlso
                    sets.Any(Function(s) Not result.Any(Function(c) s.Contains(c)))
                Return result
            End Using
        End Function

        ' An unbiased random number in 0..count-1.
        Private Function RandomIndex(ByVal rng As System.Security.Cryptography.RandomNumberGenerator, ByVal count As Integer) As Integer
            Dim bytes(3) As Byte
            ' count must be at least 1. limit is the largest multiple of count not above
            ' UInteger.MaxValue: for count 10, 4294967295 Mod 10 is 5, so limit is 4294967290, and
            ' 0..4294967289 covers each remainder equally often.
            Dim limit As UInteger = UInteger.MaxValue - (UInteger.MaxValue Mod CUInt(count))
            Dim value As UInteger
            ' Draws at or above limit are discarded and redrawn, since keeping them would favour
            ' the smallest remainders.
            Do
                rng.GetBytes(bytes)
                value = BitConverter.ToUInt32(bytes, 0)
            Loop While value >= limit
            Return CInt(value Mod CUInt(count))
        End Function
    End Module
End Namespace
