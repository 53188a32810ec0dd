Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

' The builders of the markup's tail (admin/passwordresetportal/users/edit.aspx): the rest of the Verification
' Methods tab and the top of the Account Lockout Monitoring tab.
Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control173() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41115, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRADIUSSettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        RADIUSSettings = ctrl
        ctrl.ID = "RADIUSSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control172())
        parser.AddParsedSubObject(__BuildControlRADIUSUserName())
        parser.AddParsedSubObject(__BuildControl__control173())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 40524, 724, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control174() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                     ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41248, 25, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control175() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf & "                        <legend>SecurID User ID</legend>" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                Please specify the user's SecurID User ID value below." & vbCrLf & "                                <br /><br />" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    <strong>SecurID User ID:</strong>&nbsp;" & vbCrLf & "                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41338, 412, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control176() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41864, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSecurIDUserID() As TextBox
        Dim ctrl As New TextBox()
        SecurIDUserID = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SecurIDUserID"
        ctrl.Visible = True
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        ctrl.Text = ""
        ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41750, 114, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSecurIDSettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        SecurIDSettings = ctrl
        ctrl.ID = "SecurIDSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control175())
        parser.AddParsedSubObject(__BuildControlSecurIDUserID())
        parser.AddParsedSubObject(__BuildControl__control176())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41273, 724, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control177() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41997, 24, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control178() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf & "                        <legend>AuthAnvil Username</legend>" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                Please specify the user's Auth Anvil Username value below." & vbCrLf & "                                <br /><br />" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    <strong>AuthAnvil Username:</strong>&nbsp;" & vbCrLf & "                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42088, 422, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control179() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42628, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAuthAnvilUsername() As TextBox
        Dim ctrl As New TextBox()
        AuthAnvilUsername = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AuthAnvilUsername"
        ctrl.Visible = True
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        ctrl.Text = ""
        ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42510, 118, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAuthAnvilSettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        AuthAnvilSettings = ctrl
        ctrl.ID = "AuthAnvilSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control178())
        parser.AddParsedSubObject(__BuildControlAuthAnvilUsername())
        parser.AddParsedSubObject(__BuildControl__control179())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42021, 740, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control180() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42761, 24, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control181() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf & "                        <legend>Duo Security Username</legend>" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                Please specify your Duo Security Username value below." & vbCrLf & "                                <br /><br />" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    <strong>Duo Username:</strong>&nbsp;" & vbCrLf & "                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42854, 415, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control182() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43381, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDuoUsername() As TextBox
        Dim ctrl As New TextBox()
        DuoUsername = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DuoUsername"
        ctrl.Visible = True
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        ctrl.MaxLength = 100
        ctrl.Text = ""
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43269, 112, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDuoSecuritySettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        DuoSecuritySettings = ctrl
        ctrl.ID = "DuoSecuritySettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control181())
        parser.AddParsedSubObject(__BuildControlDuoUsername())
        parser.AddParsedSubObject(__BuildControl__control182())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 42785, 729, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control183() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43514, 24, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control184() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf & "                        <legend>SafeNet Username</legend>" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                Please specify your SafeNet Username value below." & vbCrLf & "                                <br /><br />" & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    <strong>SafeNet Username:</strong>&nbsp;" & vbCrLf & "                                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43603, 409, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control185() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44128, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSafeNetUserName() As TextBox
        Dim ctrl As New TextBox()
        SafeNetUserName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SafeNetUserName"
        ctrl.Visible = True
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        ctrl.MaxLength = 100
        ctrl.Text = ""
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44012, 116, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSafeNetSettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        SafeNetSettings = ctrl
        ctrl.ID = "SafeNetSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control184())
        parser.AddParsedSubObject(__BuildControlSafeNetUserName())
        parser.AddParsedSubObject(__BuildControl__control185())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 43538, 723, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control186() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44261, 24, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control187() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf & "                        <legend>Email Temporary Pin Code</legend>" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                Please specify The email address of where the user would like the temporary Pin Code emailed to." & vbCrLf & "                                <br /><br />" & vbCrLf & "                                <strong>Email Address:</strong>&nbsp;" & vbCrLf & "                                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44359, 478, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control188() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        </fieldset>" & vbCrLf & "                        <br />" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44945, 127, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTempPinCodeEmailAddress() As TextBox
        Dim ctrl As New TextBox()
        TempPinCodeEmailAddress = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "TempPinCodeEmailAddress"
        ctrl.Visible = True
        ctrl.Width = New Unit(280.0, UnitType.Pixel)
        ctrl.Text = ""
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44837, 108, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEmailTempPinCodeSettings() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        EmailTempPinCodeSettings = ctrl
        ctrl.ID = "EmailTempPinCodeSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control187())
        parser.AddParsedSubObject(__BuildControlTempPinCodeEmailAddress())
        parser.AddParsedSubObject(__BuildControl__control188())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 44285, 793, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control189() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl("                   " & vbCrLf & vbCrLf & "                    </div>" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45078, 67, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlVerificationsPage() As Telerik.Web.UI.RadPageView
        Dim ctrl As Telerik.Web.UI.RadPageView = New Telerik.Web.UI.RadPageView()
        VerificationsPage = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "VerificationsPage"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(__BuildControl__control143())
        parser.AddParsedSubObject(__BuildControlDiv1())
        parser.AddParsedSubObject(__BuildControl__control146())
        parser.AddParsedSubObject(__BuildControlOneTimePasswordSettings())
        parser.AddParsedSubObject(__BuildControl__control163())
        parser.AddParsedSubObject(__BuildControlGoogleAuthenticatorSettings())
        parser.AddParsedSubObject(__BuildControl__control171())
        parser.AddParsedSubObject(__BuildControlRADIUSSettings())
        parser.AddParsedSubObject(__BuildControl__control174())
        parser.AddParsedSubObject(__BuildControlSecurIDSettings())
        parser.AddParsedSubObject(__BuildControl__control177())
        parser.AddParsedSubObject(__BuildControlAuthAnvilSettings())
        parser.AddParsedSubObject(__BuildControl__control180())
        parser.AddParsedSubObject(__BuildControlDuoSecuritySettings())
        parser.AddParsedSubObject(__BuildControl__control183())
        parser.AddParsedSubObject(__BuildControlSafeNetSettings())
        parser.AddParsedSubObject(__BuildControl__control186())
        parser.AddParsedSubObject(__BuildControlEmailTempPinCodeSettings())
        parser.AddParsedSubObject(__BuildControl__control189())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 29628, 15524, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control190() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                <!-- End of Verification Methods Tab -->" & vbCrLf & "                              " & vbCrLf & "                  <!-- Beginning of Account Lockout Monitoring Tab -->" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45167, 180, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control191() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    <div style=""padding: 15px;"">" & vbCrLf & "                        Below is auditing data related to failed Domain logon attempts, or account lockout events, for the user's Active Directory Account.<br /><br />" & vbCrLf & "                        <table cellpadding=""0"" cellspacing=""0"" border=""0"">" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td>")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45401, 367, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control192() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl("Query Event Logs Now")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45891, 20, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control193() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl("</td>" & vbCrLf & "                                <td style=""width: 22px;"">")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45928, 64, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlQueryEventLogsButton() As LinkButton
        Dim ctrl As LinkButton = New LinkButton()
        QueryEventLogsButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "QueryEventLogsButton"
        ctrl.CssClass = "stLink2"
        ctrl.OnClientClick = "startQuerying(); return false;"
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(__BuildControl__control192())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45768, 160, False})
        Return ctrl
    End Function
End Class
End Namespace
