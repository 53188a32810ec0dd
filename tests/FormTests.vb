' Tabs, the reset reason and the OTP type, each a postback that changes the form.
Public Class FormTests
    Inherits SiteTest

    <Fact>
    Public Sub TheTabsSwitchThePageViews()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        Assert.DoesNotContain("display:none", b.Tag("AccountDetailsPage"))
        ' The strip's event argument picks the view: after "2", only RadPageView1 of the three
        ' views checked has no display:none, and after "1" the verifications view is shown again.
        b.Post("RadTabStrip1", "2")
        Assert.Contains("display:none", b.Tag("AccountDetailsPage"))
        Assert.Contains("display:none", b.Tag("VerificationsPage"))
        Assert.DoesNotContain("display:none", b.Tag("RadPageView1"))
        b.Post("RadTabStrip1", "1")
        Assert.DoesNotContain("display:none", b.Tag("VerificationsPage"))
    End Sub

    <Fact>
    Public Sub OtherEnablesAnEmptyReasonAndAnyOtherReasonDisablesIt()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        ' Value 0 is the Other entry, and the postback enables OtherReason with an empty value; a
        ' stored reason such as 1 disables the box and puts back the placeholder text.
        b.Post("ResetReasons", "", Changes("ResetReasons", "0"))
        Assert.DoesNotContain("disabled", b.Tag("OtherReason"))
        Assert.Equal("", b.Value("OtherReason"))
        b.Post("ResetReasons", "", Changes("ResetReasons", "1"))
        Assert.Contains("disabled", b.Tag("OtherReason"))
        Assert.Equal("-- Specify other reason --", b.Value("OtherReason"))
    End Sub

    <Fact>
    Public Sub TheOtpTypeEnablesItsFields()
        Dim b As Browser = Browser.EditUser("corp\jdoe")
        b.Post("OTPType", "", Changes("OTPType", "1"))
        Assert.Contains("disabled", b.Tag("TOTPTimeStep"))
        Assert.DoesNotContain("disabled", b.Tag("HOTPUserCounter"))
        ' The posted step of 60 comes back as 30, so changing the type to 2 gives the default step
        ' rather than keeping the form's value; type 2 also reverses the enabled fields that type
        ' 1 gave.
        b.Post("OTPType", "", Changes("OTPType", "2", "TOTPTimeStep", "60"))
        Assert.DoesNotContain("disabled", b.Tag("TOTPTimeStep"))
        Assert.Contains("disabled", b.Tag("HOTPOTPDigits"))
        Assert.Equal("30", b.Value("TOTPTimeStep"))
    End Sub
End Class
