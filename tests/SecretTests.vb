' The one-time-password secret and the authenticator key: generate (with a QR code that scans to the
' otpauth address), show/hide, clear, and what Save then stores.
Public Class SecretTests
    Inherits SiteTest

    <Fact>
    Public Sub AGeneratedOtpSecretIsShownWithItsQrCodeAndSaved()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' A Nothing argument posts the button's own name, as a submit does; after the clear, no QR
        ' code is rendered.
        b.Post("ClearOTPSecretButton", Nothing)
        Assert.Equal("", b.Value("OTPSecretKey"))
        Assert.Null(b.QRText("OTPBarcode"))
        b.Post("GenerateOTPSecretButton", Nothing)
        Dim secret As String = b.Value("OTPSecretKey")
        ' This user gets a 32-character Base32 secret, and the QR address carries it with
        ' period=30.
        Assert.Matches("^[A-Z2-7]{32}$", secret)
        Assert.Equal("otpauth://totp/Passwordstate-corp-jdoe?secret=" & secret & "&period=30", b.QRText("OTPBarcode"))
        ' Hide masks the secret and hides the code; Show brings both back.
        b.Post("ShowOTPSecretButton", Nothing)
        ' The hidden state turns the box into a password input and leaves no SVG for QRText to
        ' read.
        Assert.Contains("type=""password""", b.Tag("OTPSecretKey"))
        Assert.Null(b.QRText("OTPBarcode"))
        b.Post("ShowOTPSecretButton", Nothing)
        Assert.Contains("type=""text""", b.Tag("OTPSecretKey"))
        Assert.Equal(secret, b.Value("OTPSecretKey"))
        ' Save posts the secret that the show postback restored, and the same string is stored.
        b.Post("SaveButton", "")
        Assert.Equal("/admin/passwordresetportal/users/default.aspx", b.Url.AbsolutePath)
        Assert.Equal(secret, Scalar("SELECT OTPSecretKey FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
    End Sub

    <Fact>
    Public Sub AGoogleCompatibleOtpSecretHasSixteenCharacters()
        Dim b As Browser = Browser.EditUser("corp\asmith")
        b.Post("ClearOTPSecretButton", Nothing)
        b.Post("GenerateOTPSecretButton", Nothing)
        Dim secret As String = b.Value("OTPSecretKey")
        ' This user gets a 16-character secret, and the address has no period parameter.
        Assert.Matches("^[A-Z2-7]{16}$", secret)
        Assert.Equal("otpauth://totp/Passwordstate-corp-asmith?secret=" & secret, b.QRText("OTPBarcode"))
    End Sub

    <Fact>
    Public Sub ACounterBasedOtpSecretsQrCodeCarriesTheCounter()
        Dim b As Browser = Browser.EditUser("corp\bnever")
        b.Post("GenerateOTPSecretButton", Nothing)
        ' The address is hotp with counter=5, and after saving and reopening the same address
        ' comes back, so the stored secret and counter are enough to rebuild it.
        Dim address As String = "otpauth://hotp/Passwordstate-corp-bnever?secret=" & b.Value("OTPSecretKey") & "&counter=5"
        Assert.Equal(address, b.QRText("OTPBarcode"))
        b.Post("SaveButton", "")
        b = Browser.EditUser("corp\bnever")
        b.Post("ShowOTPSecretButton", Nothing)
        Assert.Equal(address, b.QRText("OTPBarcode"))
    End Sub

    ' A 256-bit secret (52 Base32 characters) gives an address longer than QR version 6 holds.
    <Fact>
    Public Sub ALongOtpSecretStillGetsItsQrCode()
        Dim secret As String = "JBUWJ5CJMMJL3PHEJQKTF6TMSKTQ1UEHLKOZO1MXLLVK4JLCPTKU"
        ' The secret is posted directly in the field rather than generated, and it is read back
        ' from the database after reopening.
        Browser.EditUser("corp\jdoe").Post("SaveButton", "", Changes("OTPSecretKey", secret))
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' The test posts Show before reading the QR code on the freshly opened page.
        b.Post("ShowOTPSecretButton", Nothing)
        Assert.Equal("otpauth://totp/Passwordstate-corp-jdoe?secret=" & secret & "&period=30", b.QRText("OTPBarcode"))
    End Sub

    <Fact>
    Public Sub AGeneratedAuthenticatorKeyIsShownAndSavedAsItsBytes()
        Dim b As Browser = Browser.EditUser("corp\asmith")
        b.Post("GenerateGoogleKeyButton", Nothing)
        Dim key As String = b.Value("SecretKey")
        Assert.Matches("^[A-Z2-7]{16}$", key)
        ' The authenticator key has its own barcode, RadBarcode1, and its address has no period
        ' parameter.
        Assert.Equal("otpauth://totp/Passwordstate-corp-asmith?secret=" & key, b.QRText("RadBarcode1"))
        b.Post("ShowGoogleKeyButton", Nothing)
        Assert.Contains("type=""password""", b.Tag("SecretKey"))
        Assert.Null(b.QRText("RadBarcode1"))
        b.Post("SaveButton", "")
        ' The key is stored as bytes, not text: 16 Base32 characters hold 80 bits, or 10 bytes,
        ' and encoding them again gives back the key with no padding.
        Dim stored As Byte() = Scalar("SELECT GoogleTFSecretKey FROM PortalUsers WHERE UserID = 'corp\asmith'")
        Assert.Equal(key, TwoFactor.Transcoder.Base32Encode(stored))
    End Sub

    <Fact>
    Public Sub AClearedAuthenticatorKeyIsNotStored()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' The user starts with a stored key; clearing it empties the box and enables Generate.
        Assert.Equal("JBFHX9CSUMMI2IFV", b.Value("SecretKey"))
        b.Post("ClearGoogleKeyButton", Nothing)
        Assert.Equal("", b.Value("SecretKey"))
        Assert.DoesNotContain("disabled", b.Tag("GenerateGoogleKeyButton"))
        b.Post("SaveButton", "")
        ' Saving with an empty key stores NULL rather than an empty byte array.
        Assert.IsType(Of DBNull)(Scalar("SELECT GoogleTFSecretKey FROM PortalUsers WHERE UserID = 'corp\jdoe'"))
    End Sub
End Class
