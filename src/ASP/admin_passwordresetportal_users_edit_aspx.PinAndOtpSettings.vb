Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    '''<summary>
    '''Control __BuildControl__control140.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control140() As Global.System.Web.UI.LiteralControl
        ' Builds a fixed markup fragment that closes the previous table cell and row, then opens a
        ' new row whose third cell receives the checkbox built next. The parent page view adds it
        ' just before that checkbox, so the two must stay adjacent for the cell to wrap the
        ' checkbox.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ' A LiteralControl writes its text to the response exactly as given, without HTML
        ' encoding. The open tags here are closed only by the fragment in
        ' __BuildControl__control141, so editing one fragment without the other leaves the table
        ' unbalanced.
        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                                                            </td>" & VbCr & VbLf & "                                                        </tr>" & VbCr & VbLf & "                                                        <tr>" & VbCr & VbLf & "                                                            <td style=""vertical-align: top; height: 25px;""></td>" & VbCr & VbLf & "                                                            <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & VbCr & VbLf & "                                                            <td style=""vertical-align: top; height: 25px;"">")

        ' Hands the new control and a fixed set of values to the page's trace hook before
        ' returning. Literal builders in this class pass True as the last element, and control
        ' builders pass False.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28207, 555, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control ChangePasswordFirstLoginCheckbox.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlChangePasswordFirstLoginCheckbox() As Global.System.Web.UI.WebControls.CheckBox
        ' Creates the checkbox that sits inside the table cell opened by
        ' __BuildControl__control140, and stores it in the page's field so page code can read its
        ' state.
        Dim ctrl As Global.System.Web.UI.WebControls.CheckBox


        ctrl = New Global.System.Web.UI.WebControls.CheckBox()

        ' The field is assigned before any property is set, so page code sees the same instance
        ' that the page view receives.
        Me.ChangePasswordFirstLoginCheckbox = ctrl

        ' The skin is applied before ID and Checked are set, so these explicit values take
        ' precedence over anything the skin supplies.
        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "ChangePasswordFirstLoginCheckbox"

        ' Checked = False is only the initial state when the control tree is built. On a postback,
        ' the posted form data and view state restore the value the user chose.
        ctrl.Checked = False

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28762, 84, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control141.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control141() As Global.System.Web.UI.LiteralControl
        ' Supplies the visible caption beside the checkbox, then closes the row, table, inner div,
        ' fieldset, outer cells, table and divs opened earlier in the Account Details markup. It
        ' is the last child added to AccountDetailsPage.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ' The leading "&nbsp;" is sent raw, so the caption renders one space to the right of the
        ' checkbox instead of touching it.
        ctrl = New Global.System.Web.UI.LiteralControl("&nbsp;User must change password at next logon" & VbCr & VbLf & "                                                            </td>" & VbCr & VbLf & "                                                        </tr>   " & VbCr & VbLf & "                                                    </table>" & VbCr & VbLf & "                                                </div>" & VbCr & VbLf & "                                            </fieldset>" & VbCr & VbLf & "                                        </td>" & VbCr & VbLf & "                                    </tr>" & VbCr & VbLf & "                                </table>" & VbCr & VbLf & "                            </div>" & VbCr & VbLf & "" & VbCr & VbLf & "                        </div>" & VbCr & VbLf & "                    ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 28846, 577, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control AccountDetailsPage.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlAccountDetailsPage() As Global.Telerik.Web.UI.RadPageView
        ' Assembles the Account Details tab as a RadPageView and fills it with the page's own
        ' builders. Each builder creates its control, stores it in a page field and returns it.
        Dim ctrl As Global.Telerik.Web.UI.RadPageView


        ctrl = New Global.Telerik.Web.UI.RadPageView()

        ' Publishing the page view through the page field lets page code find it before its
        ' children are added.
        Me.AccountDetailsPage = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "AccountDetailsPage"

        ' AddParsedSubObject is reached through the IParserAccessor interface because that is how
        ' a control accepts parsed children. Each call appends one child, so the call order is the
        ' render order.
        Dim __ctrl As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        ' The calls alternate between a literal markup fragment and a server control, such as a
        ' label or value control. Each fragment opens the cell that the next control fills and
        ' closes the cell before it.
        __ctrl.AddParsedSubObject(Me.__BuildControl__control104())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel5())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control105())


        __ctrl.AddParsedSubObject(Me.__BuildControlUserID())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control106())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel1())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control107())


        __ctrl.AddParsedSubObject(Me.__BuildControlFirstName())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control108())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel3())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control109())


        __ctrl.AddParsedSubObject(Me.__BuildControlSurname())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control110())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel4())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control111())


        __ctrl.AddParsedSubObject(Me.__BuildControlEmailAddress())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control112())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel13())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control113())


        __ctrl.AddParsedSubObject(Me.__BuildControlUserPrincipalName())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control114())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel2())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control115())


        __ctrl.AddParsedSubObject(Me.__BuildControlOffice())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control116())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel7())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control117())


        __ctrl.AddParsedSubObject(Me.__BuildControlDepartment())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control118())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel8())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control119())


        __ctrl.AddParsedSubObject(Me.__BuildControlEnrolledImage())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control120())


        __ctrl.AddParsedSubObject(Me.__BuildControlEnrolledLabel())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control121())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel11())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control122())


        __ctrl.AddParsedSubObject(Me.__BuildControlAccountDisabledLabel())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control123())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel10())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control124())


        ' badPwdCount is used exactly as it is declared, with its lowercase spelling. Renaming it
        ' here without renaming the page field would break the assignment inside its builder.
        __ctrl.AddParsedSubObject(Me.__BuildControlbadPwdCount())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control125())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel12())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control126())


        __ctrl.AddParsedSubObject(Me.__BuildControlPasswordNeverExpiresLabel())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control127())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel9())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control128())


        __ctrl.AddParsedSubObject(Me.__BuildControlCannotChangePasswordLabel())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control129())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel16())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control130())


        __ctrl.AddParsedSubObject(Me.__BuildControlLastLogon())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control131())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel18())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control132())


        __ctrl.AddParsedSubObject(Me.__BuildControlPwdLastSet())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control133())


        __ctrl.AddParsedSubObject(Me.__BuildControlLabel6())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control134())


        ' The unlock checkbox sits between static markup fragments, like every other input on this
        ' tab. Its position in this sequence fixes where it appears in the rendered table.
        __ctrl.AddParsedSubObject(Me.__BuildControlUnlockAccountCheckbox())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control135())


        __ctrl.AddParsedSubObject(Me.__BuildControlAccountLockoutLabel())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control136())


        ' Password and ConfirmPassword are added with only a literal fragment between them, so
        ' they render in neighbouring table positions.
        __ctrl.AddParsedSubObject(Me.__BuildControlPassword())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control137())


        __ctrl.AddParsedSubObject(Me.__BuildControlConfirmPassword())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control138())


        __ctrl.AddParsedSubObject(Me.__BuildControlResetReasons())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control139())


        __ctrl.AddParsedSubObject(Me.__BuildControlOtherReason())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control140())


        ' Adds the checkbox inside the cell that __BuildControl__control140 opened.
        ' __BuildControl__control141 must follow it to close that cell and the tab's enclosing
        ' markup.
        __ctrl.AddParsedSubObject(Me.__BuildControlChangePasswordFirstLoginCheckbox())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control141())


        ' The trace call runs only after every child has been attached, so it receives the fully
        ' populated page view.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12349, 17096, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control142.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control142() As Global.System.Web.UI.LiteralControl
        ' Emits two HTML comments that mark the end of the Account Details tab and the start of
        ' the verification methods tab. Browsers receive them but do not display them.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                <!-- End of Account Details Tab -->" & VbCr & VbLf & "                                               " & VbCr & VbLf & "                <!-- Beginning of Verifcation Methods Tab -->" & VbCr & VbLf & "                ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 29445, 183, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control143.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control143() As Global.System.Web.UI.LiteralControl
        ' Opens a padded div and writes the introductory text for the verification methods tab.
        ' The div stays open past this fragment.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                    <div style=""padding: 15px;"">" & VbCr & VbLf & "                         <br />" & VbCr & VbLf & "" & VbCr & VbLf & "                    Below are the user's settings for each of the available Verification Method. Generally the user specifies the appropriate settings during the enrollment process, but you can also change them here if required." & VbCr & VbLf & "                    <br /><br />" & VbCr & VbLf & "                    ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 29687, 371, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control144.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control144() As Global.System.Web.UI.LiteralControl
        ' Opens the PIN fieldset and its padded div, and writes the "PIN Number:" label. The
        ' PINNumber text box is added right after it inside Div1.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ' The tab characters mixed into the spaces only change the whitespace sent to the browser,
        ' not the layout.
        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                        <fieldset style=""width: 980px; height: 100%;"">" & VbCr & VbLf & "                        <legend>PIN Number</legend>" & VbCr & VbLf & "                            <div style=""padding: 10px;"">" & VbCr & VbLf & "                                Please specify the user's users PIN Number below." & VbCr & VbLf & "                                <br /><br />" & VbCr & VbLf & VbTab & VbTab & VbTab & VbTab & VbTab & VbTab & VbTab & "    <strong>PIN Number:</strong>&nbsp;" & VbCr & VbLf & "                                    ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30112, 397, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control PINNumber.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlPINNumber() As Global.System.Web.UI.WebControls.TextBox
        ' Creates the PIN entry box that sits between __BuildControl__control144 and
        ' __BuildControl__control145 inside Div1, and stores it in the page's PINNumber field.
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox


        ctrl = New Global.System.Web.UI.WebControls.TextBox()

        Me.PINNumber = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "PINNumber"

        ' Visible = True means the control renders by default. Page code can still hide it later
        ' in the request.
        ctrl.Visible = True

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.Text = ""

        ' MaxLength is rendered as a maxlength attribute, which the browser enforces. The server
        ' still receives whatever the request contains, so any length rule the server needs must
        ' be checked in its own code.
        ctrl.MaxLength = 100

        ' In Password mode ASP.NET does not write the Text value back into the rendered input.
        ' After any postback, including the one raised by OTPType, the field comes back empty and
        ' the PIN must be typed again.
        ctrl.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.Password

        ' AutoCompleteType.Disabled and the explicit autocomplete="off" attribute both ask the
        ' browser not to offer stored values for this field.
        ctrl.AutoCompleteType = Global.System.Web.UI.WebControls.AutoCompleteType.Disabled

        ctrl.Attributes.Add("autocomplete", "off")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30509, 177, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control145.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control145() As Global.System.Web.UI.LiteralControl
        ' Closes the padded div and the PIN fieldset opened by __BuildControl__control144, then
        ' adds a line break before the next section.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                            </div>" & VbCr & VbLf & "                        </fieldset>" & VbCr & VbLf & "                        <br />" & VbCr & VbLf & "                    ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30686, 127, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control Div1.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlDiv1() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        ' Wraps the whole PIN section in a server-side div named Div1 and stores it in the page's
        ' field. Page code can then show or hide the section as a single unit.
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl


        ' HtmlGenericControl("div") renders as a plain div element, with its attributes written
        ' out as given.
        ctrl = New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")

        Me.Div1 = ctrl


        ctrl.ID = "Div1"

        ' The inline style starts the section visible. Code that hides it must override this style
        ' attribute or the control's Visible property.
        ctrl.Attributes.Add("style", "display: block;")

        Dim __ctrl As System.Web.UI.IParserAccessor = CType(ctrl, System.Web.UI.IParserAccessor)

        ' The three children must keep this order, opening markup, then the text box, then closing
        ' markup, or the fieldset will not enclose the PIN box.
        __ctrl.AddParsedSubObject(Me.__BuildControl__control144())


        __ctrl.AddParsedSubObject(Me.__BuildControlPINNumber())


        __ctrl.AddParsedSubObject(Me.__BuildControl__control145())


        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30058, 761, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control146.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control146() As Global.System.Web.UI.LiteralControl
        ' Contains only line breaks and indentation. It separates Div1 from the One-Time Password
        ' section in the rendered source.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "" & VbCr & VbLf & "                    ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30819, 24, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control147.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control147() As Global.System.Web.UI.LiteralControl
        ' Opens the One-Time Password fieldset, its explanatory text and a settings table. It ends
        ' inside the Token Type value cell, where the OTPType combo box is placed.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                                    <fieldset style=""width: 980px; height: 100%;"">" & VbCr & VbLf & "                                    <legend>One-Time Password Settings</legend>" & VbCr & VbLf & "                                        <div style=""padding: 10px;"">" & VbCr & VbLf & "                                            Select which type of One-Time Password authentication method the user will use, and various settings as appropriate - these settings are only applicable if the One-Time Password Authentication option has been applied to the users account." & VbCr & VbLf & "                                            <br /><br />" & VbCr & VbLf & "" & VbCr & VbLf & "                                            <table style=""padding: 0px; border: 0px;"">" & VbCr & VbLf & "                                                <tr>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;""><strong>Token Type:</strong></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px; width: 3px;""></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;"">" & VbCr & VbLf & "                                                         ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 30916, 1133, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control149.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control149() As Global.Telerik.Web.UI.RadComboBoxItem
        ' Builds the first token type choice. Its Value "0" is the string page code receives from
        ' the combo box's SelectedValue when this option is picked.
        Dim ctrl As Global.Telerik.Web.UI.RadComboBoxItem


        ctrl = New Global.Telerik.Web.UI.RadComboBoxItem()

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.Text = "Time-Based"

        ' Values are strings, not numbers. Code that compares them must parse them or compare
        ' against "0", "1" and "2" as text.
        ctrl.Value = "0"

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32317, 55, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control150.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control150() As Global.Telerik.Web.UI.RadComboBoxItem
        ' Builds the second choice. Picking "Counter-Based" posts back SelectedValue "1", and the
        ' index is also 1 because __BuildControl__control148 adds it second.
        Dim ctrl As Global.Telerik.Web.UI.RadComboBoxItem


        ctrl = New Global.Telerik.Web.UI.RadComboBoxItem()

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.Text = "Counter-Based"

        ctrl.Value = "1"

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32434, 58, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control151.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control151() As Global.Telerik.Web.UI.RadComboBoxItem
        ' Builds the third choice, "Google Authenticator compatible", with Value "2". Its text is
        ' the longest of the three, which is why OTPType's drop-down is wider than the box itself.
        Dim ctrl As Global.Telerik.Web.UI.RadComboBoxItem


        ctrl = New Global.Telerik.Web.UI.RadComboBoxItem()

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.Text = "Google Authenticator compatible"

        ctrl.Value = "2"

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32554, 76, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control148.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control148(ByVal __ctrl As Global.Telerik.Web.UI.RadComboBoxItemCollection)

        ' Fills the combo box's item collection passed in by __BuildControlOTPType. Items are
        ' added in a fixed order, so index 0 is Time-Based, 1 is Counter-Based and 2 is Google
        ' Authenticator compatible.
        Dim __ctrl1 As Global.Telerik.Web.UI.RadComboBoxItem

        __ctrl1 = Me.__BuildControl__control149()

        ' Each item builder returns a new instance on every call, so the collection never shares
        ' an item with another control.
        __ctrl.Add(__ctrl1)


        __ctrl1 = Me.__BuildControl__control150()

        __ctrl.Add(__ctrl1)


        __ctrl1 = Me.__BuildControl__control151()

        __ctrl.Add(__ctrl1)


    End Sub

    '''<summary>
    '''Control OTPType.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlOTPType() As Global.Telerik.Web.UI.RadComboBox
        ' Creates the token type selector that sits in the Token Type row opened by
        ' __BuildControl__control147, and stores it in the page's OTPType field.
        Dim ctrl As Global.Telerik.Web.UI.RadComboBox


        ctrl = New Global.Telerik.Web.UI.RadComboBox()

        Me.OTPType = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "OTPType"

        ' The Metro skin is set after ApplyStyleSheetSkin, so it overrides any skin that the page
        ' theme supplies for this control.
        ctrl.Skin = "Metro"

        ' With CausesValidation = False, the postback raised by changing the selection does not
        ' run the page validators. Incomplete password or PIN fields therefore do not block the
        ' change.
        ctrl.CausesValidation = False

        ' AutoPostBack = True submits the form as soon as the selection changes. Page code can
        ' then react to the new token type on the server without a separate button.
        ctrl.AutoPostBack = True

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(155.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ' The 220-pixel drop-down list is wider than the 155-pixel box, so long item texts show in
        ' full when the list opens.
        ctrl.DropDownWidth = New Global.System.Web.UI.WebControls.Unit(220.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)


        ' Items are added after the combo box's own properties are set, and before the trace call,
        ' so the trace sees all three choices.
        Me.__BuildControl__control148(ctrl.Items)

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32049, 779, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control152.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control152() As Global.System.Web.UI.LiteralControl
        ' Closes the Token Type row and opens the Time Step row, leaving its value cell open for
        ' the TOTPTimeStep box.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(VbCr & VbLf & "                                                    </td>" & VbCr & VbLf & "                                                </tr>" & VbCr & VbLf & "                                                <tr>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;""><strong>Time Step:</strong></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px; width: 3px;""></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;"">" & VbCr & VbLf & "                                                         ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 32828, 579, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control TOTPTimeStep.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlTOTPTimeStep() As Global.System.Web.UI.WebControls.TextBox
        ' Creates the time step entry box and stores it in the page's TOTPTimeStep field. It
        ' accepts any text up to 100 characters, so turning its value into a number is left to
        ' page code.
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox


        ctrl = New Global.System.Web.UI.WebControls.TextBox()

        Me.TOTPTimeStep = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "TOTPTimeStep"

        ctrl.MaxLength = 100

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(151.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ' The box starts empty on every build. Posted data restores the user's entry on postback,
        ' because this box is not in Password mode.
        ctrl.Text = ""

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33407, 98, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control153.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control153() As Global.System.Web.UI.LiteralControl
        ' Begins with the hint " Generally 30 or 60 seconds", which renders on the same line right
        ' after the time step box. It then closes that row and opens the Token Clock Drift row.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(" Generally 30 or 60 seconds" & VbCr & VbLf & "                                                    </td>" & VbCr & VbLf & "                                                </tr>" & VbCr & VbLf & "                                                <tr>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;""><strong>Token Clock Drift:</strong></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px; width: 3px;""></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;"">" & VbCr & VbLf & "                                                         ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 33505, 614, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control TOTPClockDrift.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlTOTPClockDrift() As Global.System.Web.UI.WebControls.TextBox
        ' Creates the clock drift entry box and stores it in the page's TOTPClockDrift field. As
        ' with the time step, it takes free text limited to 100 characters by the browser.
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox


        ctrl = New Global.System.Web.UI.WebControls.TextBox()

        Me.TOTPClockDrift = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "TOTPClockDrift"

        ctrl.MaxLength = 100

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(151.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.Text = ""

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 34119, 100, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control154.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control154() As Global.System.Web.UI.LiteralControl
        ' Writes the drift hint after the TOTPClockDrift box, closes that row and opens the
        ' Counter row, whose value cell receives HOTPUserCounter.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ctrl = New Global.System.Web.UI.LiteralControl(" How many seconds the user's token has drifted over time" & VbCr & VbLf & "                                                    </td>" & VbCr & VbLf & "                                                </tr>" & VbCr & VbLf & "                                                <tr>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;""><strong>Counter:</strong></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px; width: 3px;""></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;"">" & VbCr & VbLf & "                                                         ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 34219, 633, True})

        Return ctrl
    End Function

    '''<summary>
    '''Control HOTPUserCounter.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlHOTPUserCounter() As Global.System.Web.UI.WebControls.TextBox
        ' Creates the counter entry box and stores it in the page's HOTPUserCounter field. Like
        ' the other two OTP setting boxes, it is a 151-pixel free-text field with a 100-character
        ' browser limit.
        Dim ctrl As Global.System.Web.UI.WebControls.TextBox


        ctrl = New Global.System.Web.UI.WebControls.TextBox()

        Me.HOTPUserCounter = ctrl

        ctrl.ApplyStyleSheetSkin(Me)


        ctrl.ID = "HOTPUserCounter"

        ctrl.MaxLength = 100

        ctrl.Width = New Global.System.Web.UI.WebControls.Unit(151.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)

        ctrl.Text = ""

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 34852, 101, False})

        Return ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control155.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control155() As Global.System.Web.UI.LiteralControl
        ' Writes the counter hint after the HOTPUserCounter box, closes the Counter row and opens
        ' the HOTP Digits row. That row's value cell is left open for whichever control the page
        ' adds next.
        Dim ctrl As Global.System.Web.UI.LiteralControl


        ' Every row in this table keeps the same three-cell pattern: a bold label, a 3-pixel
        ' spacer cell, and a value cell holding the input followed by its hint text.
        ctrl = New Global.System.Web.UI.LiteralControl(" What the current Counter is for the user's token" & VbCr & VbLf & "                                                    </td>" & VbCr & VbLf & "                                                </tr>" & VbCr & VbLf & "                                                <tr>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;""><strong>HOTP Digits:</strong></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px; width: 3px;""></td>" & VbCr & VbLf & "                                                    <td style=""vertical-align: top; height: 20px;"">" & VbCr & VbLf & "                                                         ")

        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 34953, 630, True})

        Return ctrl
    End Function
End Class
End Namespace
