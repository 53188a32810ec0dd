Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    ''' <summary>
    ''' Builds the digit-count text box for counter-based codes. Like the other TextBox, Label,
    ''' RadButton and RadBarcode builders in this class, it creates the control, stores it in the
    ''' page field, applies the skin, sets its properties, records trace data and returns the
    ''' control so the parent div can add it.
    ''' </summary>
    <DebuggerNonUserCode>
    Private Function __BuildControlHOTPOTPDigits() As TextBox
        Dim ctrl As New TextBox()
        ' The field is assigned before any property is set, so the page's own code works on the
        ' same instance that ends up in the control tree. Calling the builder again would point
        ' the field at the newer box.
        HOTPOTPDigits = ctrl
        ' Skin values from the page's stylesheet theme are applied first, so the properties set on
        ' the following lines override anything the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "HOTPOTPDigits"
        ' MaxLength is rendered as the browser's 100-character input limit. The TextBox does not
        ' cut posted values on the server, so longer text can still arrive.
        ctrl.MaxLength = 100
        ctrl.Width = New Unit(151.0, UnitType.Pixel)
        ' An empty Text only sets the value for the first request. On postback, the submitted
        ' value replaces it once post data is loaded.
        ctrl.Text = ""
        ' Hands the control, a null, two integers and a flag to the page-inspector hook.
        ' Throughout this class the flag is True for literal markup and False for server controls.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 35583, 99, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control156() As LiteralControl
        ' Ends the digits row with a hint and opens a new table whose first cell holds the
        ' secret-key controls. The markup is only well formed together with the literals that
        ' follow, so the order of siblings must be kept.
        Dim literal As New LiteralControl(" Generally 6 or 8 digits (for Counter-Based authentication)" & vbCrLf &
            "                                                    </td>" & vbCrLf &
            "                                                </tr>" & vbCrLf &
            "                                            </table>" & vbCrLf &
            "                                            <table cellpadding=""0"" cellspacing=""0"" border=""0"">" & vbCrLf &
            "                                                <tr>" & vbCrLf &
            "                                                    <td style=""vertical-align: top; padding-top: 10px;"">" & vbCrLf &
            "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 35682, 541, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlLabel19() As Label
        Dim ctrl As New Label()
        ' Two labels on this page both read "Secret Key: ". This one belongs to the
        ' one-time-password section, and SecretKeyLabel belongs to the Google Authenticator
        ' section.
        Label19 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label19"
        ctrl.Font.Bold = True
        ctrl.Text = "Secret Key: "
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36223, 88, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlOTPSecretKey() As TextBox
        ' Unlike HOTPOTPDigits, this box sets no MaxLength, so the browser puts no length limit on
        ' the key field. Its width is fixed at 300 pixels.
        Dim ctrl As New TextBox()
        OTPSecretKey = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "OTPSecretKey"
        ctrl.Width = New Unit(300.0, UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36311, 74, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control157() As LiteralControl
        ' A non-breaking space keeps a gap between the key box and the first button. The newline
        ' and indentation that follow are whitespace only.
        Dim literal As New LiteralControl(" &nbsp;" & vbCrLf &
            "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 36385, 65, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlShowOTPSecretButton() As RadButton
        Dim ctrl As New RadButton()
        ShowOTPSecretButton = ctrl
        ' SkinID has to be set before ApplyStyleSheetSkin so that the theme's "Metro" skin for
        ' RadButton is the one applied. Setting it afterwards would leave the default skin in
        ' place.
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ShowOTPSecretButton"
        ctrl.Text = "Show"
        ctrl.ToolTip = "Click to show your Secret Key"
        ' The style attribute is written through IAttributeAccessor and rendered exactly as given.
        ' It shifts the button up 2 pixels, the same offset used by every RadButton in this class.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36450, 172, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control158() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf &
            "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 36622, 58, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlGenerateOTPSecretButton() As RadButton
        Dim ctrl As New RadButton()
        GenerateOTPSecretButton = ctrl
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "GenerateOTPSecretButton"
        ctrl.Text = "Generate"
        ctrl.ToolTip = "Click to generate a new random Secret Key"
        ' Same offset and skin as the Show button; only the ID, caption and tooltip differ.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36680, 192, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control159() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf &
            "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 36872, 58, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlClearOTPSecretButton() As RadButton
        Dim ctrl As New RadButton()
        ClearOTPSecretButton = ctrl
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ClearOTPSecretButton"
        ctrl.Text = "Clear"
        ctrl.ToolTip = "Click to clear the user's Secret Key"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 36930, 181, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control160() As LiteralControl
        ' Closes the key cell after a line break and opens a second cell 40 pixels to the right,
        ' where the QR barcode sits beside the key controls.
        Dim literal As New LiteralControl("<br />" & vbCrLf &
            "                                                    </td>" & vbCrLf &
            "                                                    <td style=""vertical-align: top; padding-left: 40px;"">" & vbCrLf &
            "                                                        ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 37111, 230, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control161(ByVal settings As Global.Telerik.Web.UI.Barcode.QRCodeSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlOTPBarcode() As RadBarcode
        ' Barcode for the one-time-password section: QR type, fixed at 220 by 220 pixels. The
        ' encoded value is not set in this builder.
        Dim ctrl As New RadBarcode()
        OTPBarcode = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "OTPBarcode"
        ctrl.Type = BarcodeType.QRCode
        ctrl.Width = New Unit(220.0, UnitType.Pixel)
        ctrl.Height = New Unit(220.0, UnitType.Pixel)
        ' A negative top margin lifts the barcode 7 pixels so it lines up with the top of the key
        ' cell beside it.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -7px;")
        ' The barcode's QR settings object is passed to a sub with no statements, so the settings
        ' stay as they were when the barcode was created.
        __BuildControl__control161(ctrl.QRCodeSettings)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37341, 159, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control162() As LiteralControl
        ' Closes the cell, row, table, inner div and fieldset of the one-time-password section,
        ' then adds a line break before the next section.
        Dim literal As New LiteralControl(vbCrLf &
            "                                                    </td>      " & vbCrLf &
            "                                                </tr>" & vbCrLf &
            "                                            </table>" & vbCrLf &
            "                                        </div>" & vbCrLf &
            "                                    </fieldset>" & vbCrLf &
            "                                    <br />" & vbCrLf &
            "                                ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 37500, 349, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlOneTimePasswordSettings() As HtmlGenericControl
        ' Div wrapping the whole one-time-password section. Its inline display: block is rendered
        ' as given, so changing that style shows or hides every child together.
        Dim ctrl As New HtmlGenericControl("div")
        OneTimePasswordSettings = ctrl
        ctrl.ID = "OneTimePasswordSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        ' Children are added through IParserAccessor in exact render order, with literal markup
        ' and server controls interleaved. Moving or dropping any call breaks the nesting of the
        ' tables and fieldset in the output, or separates a control from its surrounding text.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control147())
        parser.AddParsedSubObject(__BuildControlOTPType())
        parser.AddParsedSubObject(__BuildControl__control152())
        parser.AddParsedSubObject(__BuildControlTOTPTimeStep())
        parser.AddParsedSubObject(__BuildControl__control153())
        parser.AddParsedSubObject(__BuildControlTOTPClockDrift())
        parser.AddParsedSubObject(__BuildControl__control154())
        parser.AddParsedSubObject(__BuildControlHOTPUserCounter())
        parser.AddParsedSubObject(__BuildControl__control155())
        ' The digits box goes right before its trailing literal, which carries the "6 or 8 digits"
        ' hint shown after it.
        parser.AddParsedSubObject(__BuildControlHOTPOTPDigits())
        parser.AddParsedSubObject(__BuildControl__control156())
        parser.AddParsedSubObject(__BuildControlLabel19())
        ' The key box is added after its bold label and before the spacer and the three buttons,
        ' which gives the row order label, box, Show, Generate, Clear.
        parser.AddParsedSubObject(__BuildControlOTPSecretKey())
        parser.AddParsedSubObject(__BuildControl__control157())
        parser.AddParsedSubObject(__BuildControlShowOTPSecretButton())
        parser.AddParsedSubObject(__BuildControl__control158())
        parser.AddParsedSubObject(__BuildControlGenerateOTPSecretButton())
        parser.AddParsedSubObject(__BuildControl__control159())
        parser.AddParsedSubObject(__BuildControlClearOTPSecretButton())
        parser.AddParsedSubObject(__BuildControl__control160())
        parser.AddParsedSubObject(__BuildControlOTPBarcode())
        parser.AddParsedSubObject(__BuildControl__control162())
        ' Trace data for the div is recorded only after all 22 children have been added.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30843, 7012, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control163() As LiteralControl
        ' Blank lines between the one-time-password and Google Authenticator sections; whitespace
        ' only.
        Dim literal As New LiteralControl(vbCrLf & vbCrLf &
            "                     ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 37855, 25, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control164() As LiteralControl
        ' Opens the Google Authenticator fieldset, 980 pixels wide, with the admin steps: pick the
        ' option, generate a key and email it, then click Save. It also opens a table whose first
        ' cell holds the key controls.
        Dim literal As New LiteralControl(vbCrLf &
            "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf &
            "                        <legend>Google Authenticator</legend>" & vbCrLf &
            "                            <div style=""padding: 10px;"">" & vbCrLf &
            vbCrLf &
            "                                In order for the user to use two-factor authentication with Google Authenticator and their mobile/cell device, you will need to: <br /><br />" & vbCrLf &
            "                                1. Select the appropriate Google Authenticator option above<br />" & vbCrLf &
            "                                2. Generate a new Secret Key and email it to them<br />" & vbCrLf &
            "                                3. Click on the 'Save' button.<br /><br />" & vbCrLf &
            "                                 " & vbCrLf &
            "                                    <table cellpadding=""0"" cellspacing=""0"" border=""0"">" & vbCrLf &
            "                                    <tr>" & vbCrLf &
            "                                        <td style=""vertical-align: top; padding-top: 10px;"">" & vbCrLf &
            "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 37957, 939, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSecretKeyLabel() As Label
        Dim ctrl As New Label()
        SecretKeyLabel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SecretKeyLabel"
        ctrl.Font.Bold = True
        ctrl.Text = "Secret Key: "
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38896, 95, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlSecretKey() As TextBox
        Dim ctrl As New TextBox()
        ' Unlike OTPSecretKey, which is fixed at 300 pixels, this box sets no width or MaxLength,
        ' so its size comes from the skin or the browser default.
        SecretKey = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SecretKey"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 38991, 57, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control165() As LiteralControl
        Dim literal As New LiteralControl(" &nbsp;" & vbCrLf &
            "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 39048, 53, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlShowGoogleKeyButton() As RadButton
        Dim ctrl As New RadButton()
        ShowGoogleKeyButton = ctrl
        ' Same "Metro" skin and skin-before-ID order as the one-time-password buttons.
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ShowGoogleKeyButton"
        ctrl.Text = "Show"
        ctrl.ToolTip = "Click to show the Secret Key"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39101, 171, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control166() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf &
            "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 39272, 46, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlGenerateGoogleKeyButton() As RadButton
        Dim ctrl As New RadButton()
        GenerateGoogleKeyButton = ctrl
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "GenerateGoogleKeyButton"
        ctrl.Text = "Generate"
        ctrl.ToolTip = "Click to generate a new Secret Key"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39318, 185, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control167() As LiteralControl
        Dim literal As New LiteralControl(vbCrLf &
            "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 39503, 46, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlClearGoogleKeyButton() As RadButton
        Dim ctrl As New RadButton()
        ClearGoogleKeyButton = ctrl
        ctrl.SkinID = "Metro"
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ClearGoogleKeyButton"
        ctrl.Text = "Clear"
        ' This tooltip also mentions the barcode, while the one-time-password Clear tooltip
        ' mentions only the key. The other settings are the same.
        ctrl.ToolTip = "Click to clear the Secret Key and Barcode"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 39549, 186, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control168() As LiteralControl
        ' Adds a "(not case-sensitive)" note indented 72 pixels under the key box, then opens the
        ' barcode cell 60 pixels to the right, wider than the 40 pixels used in the
        ' one-time-password section.
        Dim literal As New LiteralControl("<br />" & vbCrLf &
            "                                            <div style=""padding-left: 72px;"">(not case-sensitive)</div>" & vbCrLf &
            "                                        </td>" & vbCrLf &
            "                                        <td style=""vertical-align: top; padding-left: 60px;"">" & vbCrLf &
            "                                            ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 39735, 299, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Sub __BuildControl__control169(ByVal settings As Global.Telerik.Web.UI.Barcode.QRCodeSettings)
    End Sub

    <DebuggerNonUserCode>
    Private Function __BuildControlRadBarcode1() As RadBarcode
        Dim ctrl As New RadBarcode()
        ' Configured like OTPBarcode (QR type, 220 by 220 pixels, lifted 7 pixels); only the field
        ' and ID differ.
        RadBarcode1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadBarcode1"
        ctrl.Type = BarcodeType.QRCode
        ctrl.Width = New Unit(220.0, UnitType.Pixel)
        ctrl.Height = New Unit(220.0, UnitType.Pixel)
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: -7px;")
        ' As with OTPBarcode, the QR settings go to a sub with no statements and stay unchanged.
        __BuildControl__control169(ctrl.QRCodeSettings)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 40034, 160, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control170() As LiteralControl
        ' Closes the barcode cell, row, table, inner div and fieldset of the Google Authenticator
        ' section, then adds a line break.
        Dim literal As New LiteralControl(vbCrLf &
            "                                        </td>                                        " & vbCrLf &
            "                                    </tr>" & vbCrLf &
            "                                </table>" & vbCrLf &
            "                            </div>" & vbCrLf &
            "                        </fieldset>" & vbCrLf &
            "                        <br />" & vbCrLf &
            "                    ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 40194, 299, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlGoogleAuthenticatorSettings() As HtmlGenericControl
        ' Div for the Google Authenticator section, shown or hidden as a unit through its inline
        ' style, the same way as OneTimePasswordSettings.
        Dim ctrl As New HtmlGenericControl("div")
        GoogleAuthenticatorSettings = ctrl
        ctrl.ID = "GoogleAuthenticatorSettings"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: block;")
        ' Twelve children are added in render order. The opening literal starts the fieldset and
        ' table, and the last literal closes them, so both must stay at the ends.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(__BuildControl__control164())
        parser.AddParsedSubObject(__BuildControlSecretKeyLabel())
        parser.AddParsedSubObject(__BuildControlSecretKey())
        parser.AddParsedSubObject(__BuildControl__control165())
        parser.AddParsedSubObject(__BuildControlShowGoogleKeyButton())
        parser.AddParsedSubObject(__BuildControl__control166())
        parser.AddParsedSubObject(__BuildControlGenerateGoogleKeyButton())
        parser.AddParsedSubObject(__BuildControl__control167())
        parser.AddParsedSubObject(__BuildControlClearGoogleKeyButton())
        parser.AddParsedSubObject(__BuildControl__control168())
        parser.AddParsedSubObject(__BuildControlRadBarcode1())
        parser.AddParsedSubObject(__BuildControl__control170())
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 37880, 2619, False})
        Return ctrl
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control171() As LiteralControl
        ' Blank lines before the RADIUS section; whitespace only.
        Dim literal As New LiteralControl(vbCrLf & vbCrLf &
            "                     ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 40499, 25, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControl__control172() As LiteralControl
        ' Opens the RADIUS Username fieldset with an intro line and a bold caption. Unlike the
        ' earlier sections, no table is opened: the text box follows the caption on the same line
        ' after a non-breaking space. The tab characters are whitespace only.
        Dim literal As New LiteralControl(vbCrLf &
            "                        <fieldset style=""width: 980px; height: 100%;"">" & vbCrLf &
            "                        <legend>RADIUS Username</legend>" & vbCrLf &
            "                            <div style=""padding: 10px;"">" & vbCrLf &
            "                                Please specify the user's RADIUS Username value below." & vbCrLf &
            "                                <br /><br />" & vbCrLf &
            vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "    <strong>RADIUS Username:</strong>&nbsp;" & vbCrLf &
            "                                    ")
        Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 40588, 412, True})
        Return literal
    End Function

    <DebuggerNonUserCode>
    Private Function __BuildControlRADIUSUserName() As TextBox
        Dim ctrl As New TextBox()
        RADIUSUserName = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RADIUSUserName"
        ' True is already the default for Visible, so this only states that the box renders unless
        ' it is hidden later.
        ctrl.Visible = True
        ctrl.Width = New Unit(200.0, UnitType.Pixel)
        ctrl.Text = ""
        ' As with HOTPOTPDigits, the 100-character limit is applied only by the browser. Setting
        ' it after Text is fine because neither property depends on the other.
        ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 41000, 115, False})
        Return ctrl
    End Function

End Class
End Namespace
