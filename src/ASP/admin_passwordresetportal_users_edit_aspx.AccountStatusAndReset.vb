' Builds the server controls, and the static HTML between them, for two side-by-side panels of a
' user edit page: a read-only account status table and an "Unlock or Reset Account" form. Each
' builder creates one control, stores it in the page field of the same name, applies the page's
' stylesheet skin, sets its ID and fixed properties, reports it to the page inspector hook and
' returns it. The literal fragments close one table cell and open the next. The markup is
' therefore well formed only when the controls are placed in the order declared here: caption
' label, literal, value label, literal, and so on.
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class admin_passwordresetportal_users_edit_aspx
        Inherits Global.admin_passwordresetportal_users_edit

        ''' <summary>
        ''' Builds the value cell of the enrolment row. DebuggerNonUserCode makes the debugger step
        ''' over this builder, as it does for every builder here. Assigning the new Label to the
        ''' EnrolledLabel field is what gives other page code a typed reference to this instance. No
        ''' Text is set, so the cell renders empty until code assigns it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlEnrolledLabel() As Label
            Dim control As Label = New Label()
            EnrolledLabel = control
            ' The skin is applied first. ApplyStyleSheetSkin copies the stylesheet-theme skin onto
            ' the control, and any property set after it (Text, Width, Skin in later builders)
            ' overrides the skin's value.
            control.ApplyStyleSheetSkin(Me)
            ' The ID must stay unique within the page's naming container. It is also the name
            ' FindControl matches, so renaming it breaks lookups that use the old string.
            control.ID = "EnrolledLabel"
            ' Passes the control and a fixed array to the page inspector hook. Across this file
            ' the last element is True for every literal fragment and False for every label,
            ' checkbox, text box and combo box.
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 18641, 57, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control121() As System.Web.UI.LiteralControl
            ' This is a row-break literal: it closes the value cell and its row, then opens a new
            ' row and its 100px caption cell. Every status row follows the pattern caption cell,
            ' separator literal, value cell, row-break literal, so dropping one literal leaves a
            ' td or tr unclosed.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                         <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 18698, 361, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel11() As Label
            Dim control As Label = New Label()
            Label11 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label11"
            ' The caption text is fixed here, with the " : " included in the Text. The reset panel
            ' instead puts its colon in a separate cell.
            control.Text = "Account Disabled : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19059, 78, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control122() As System.Web.UI.LiteralControl
            ' This separator literal closes the caption cell and opens the value cell. The value
            ' cell has a height but no width, so the value column takes whatever width the table
            ' leaves over.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19137, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlAccountDisabledLabel() As Label
            Dim control As Label = New Label()
            ' AccountDisabledLabel gets no Text here and shows nothing until page code fills it.
            AccountDisabledLabel = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "AccountDisabledLabel"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19358, 64, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control123() As System.Web.UI.LiteralControl
            ' This caption cell declares 150px, while the other status rows declare 100px. All
            ' caption cells share one column, so they do not each keep their own width.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 150px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19422, 360, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel10() As Label
            Dim control As Label = New Label()
            Label10 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label10"
            ' Labels the bad-password count that badPwdCount shows in the next value cell.
            control.Text = "Bad Password Attempts : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19782, 83, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control124() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 19865, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlbadPwdCount() As Label
            Dim control As Label = New Label()
            ' badPwdCount keeps that exact name as both its field and its ID. Any string lookup by
            ' ID has to use it as written.
            badPwdCount = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "badPwdCount"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20086, 55, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control125() As System.Web.UI.LiteralControl
            ' Another row break. The spaces after </tr> are only whitespace in the output and do
            ' not change the table.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>                                                       " & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20141, 415, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel12() As Label
            Dim control As Label = New Label()
            Label12 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label12"
            ' Caption for the never-expires flag. Like the other captions in this table, it
            ' carries its own trailing colon.
            control.Text = "Password Never Expires : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20556, 84, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control126() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20640, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlPasswordNeverExpiresLabel() As Label
            Dim control As Label = New Label()
            ' The value label is left empty, so whatever it shows depends on code that sets
            ' PasswordNeverExpiresLabel.Text.
            PasswordNeverExpiresLabel = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "PasswordNeverExpiresLabel"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20861, 69, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control127() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                       <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 20930, 359, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel9() As Label
            Dim control As Label = New Label()
            Label9 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label9"
            ' Caption for the cannot-change-password flag, paired with CannotChangePasswordLabel
            ' in the following value cell.
            control.Text = "Cannot Change Pwd : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 21289, 78, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control128() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 21367, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlCannotChangePasswordLabel() As Label
            Dim control As Label = New Label()
            ' The value label is empty at build time, like every value label in the status table.
            CannotChangePasswordLabel = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "CannotChangePasswordLabel"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 21588, 69, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control129() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>  " & vbCrLf & "                                                         <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 21657, 363, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel16() As Label
            Dim control As Label = New Label()
            Label16 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label16"
            ' Caption for the last logon time. The value comes from LastLogon in the next cell.
            control.Text = "Last Logon : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22020, 72, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control130() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22092, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLastLogon() As Label
            Dim control As Label = New Label()
            ' LastLogon has no Text or format set here, so any date formatting happens wherever
            ' its Text is assigned.
            LastLogon = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "LastLogon"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22313, 53, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control131() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>                                                      " & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22366, 414, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel18() As Label
            Dim control As Label = New Label()
            Label18 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label18"
            ' Caption for the time the password was last set, shown by PwdLastSet.
            control.Text = "Password Last Set : "
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22780, 79, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control132() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 22859, 221, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlPwdLastSet() As Label
            Dim control As Label = New Label()
            ' PwdLastSet is the last value label in the status table. The literal that follows
            ' closes the whole first panel.
            PwdLastSet = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "PwdLastSet"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 23080, 54, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control133() As System.Web.UI.LiteralControl
            ' Closes the last status row, the table, its div and fieldset, and the outer cell. It
            ' then inserts a 20px spacer cell and opens a second outer cell holding a 530px
            ' fieldset titled "Unlock or Reset Account", along with the first caption cell of its
            ' table. The two fieldsets are therefore siblings in one outer table row, and this
            ' literal must stay between PwdLastSet and Label6.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    </table>" & vbCrLf & "                                                </div>" & vbCrLf & "                                            </fieldset>" & vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""vertical-align: top; width: 20px;"">&nbsp;</td>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                            <fieldset style=""height: 100%; width: 530px;"">" & vbCrLf & "                                                <legend>Unlock or Reset Account</legend>" & vbCrLf & "                                                <div style=""padding: 10px;"">" & vbCrLf & "                                                    <table>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px; width: 150px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 23134, 1100, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlLabel6() As Label
            Dim control As Label = New Label()
            Label6 = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Label6"
            ' This caption has no trailing colon, because rows in this panel put ":" in its own
            ' 20px cell, supplied by the next literal.
            control.Text = "Account Locked Status"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24234, 79, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control134() As System.Web.UI.LiteralControl
            ' Adds the colon cell, then opens one value cell that holds the unlock checkbox, its
            ' caption text and AccountLockoutLabel together.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24313, 382, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlUnlockAccountCheckbox() As CheckBox
            Dim control As CheckBox = New CheckBox()
            ' UnlockAccountCheckbox is stored in its field so page code can read whether an unlock
            ' was requested.
            UnlockAccountCheckbox = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "UnlockAccountCheckbox"
            ' False is only the starting state. On postback the checkbox loads the submitted value
            ' after it is built, so a box the user ticked stays ticked across the ResetReasons
            ' postback.
            control.Checked = False
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24695, 74, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control135() As System.Web.UI.LiteralControl
            ' The checkbox has no Text of its own, so "Unlock account" is plain page text placed
            ' after the box rather than a caption tied to it.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl("Unlock account&nbsp;" & vbCrLf & "                                                                ")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24769, 86, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlAccountLockoutLabel() As Label
            Dim control As Label = New Label()
            ' AccountLockoutLabel sits in the same cell right after the caption text, so whatever
            ' Text it gets appears on the same line as the checkbox.
            AccountLockoutLabel = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "AccountLockoutLabel"
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24855, 63, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control136() As System.Web.UI.LiteralControl
            ' Two non-breaking spaces end the lockout cell. The "New Password" caption and its
            ' colon cell are raw HTML, not server controls, so code cannot change them.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl("&nbsp;&nbsp;" & vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">New Password</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 24918, 579, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlPassword() As TextBox
            Dim control As TextBox = New TextBox()
            Password = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "Password"
            ' The box is a fixed 300px wide. ResetReasons is 305px, so the inputs in this column
            ' are close to, but not exactly, the same width.
            control.Width = New Unit(300.0R, UnitType.Pixel)
            ' Password mode renders an input of type password, and TextBox does not write a
            ' password-mode Text back into the page. Both password boxes therefore come back empty
            ' after any postback, including the one ResetReasons triggers when a reason is picked.
            control.TextMode = TextBoxMode.Password
            ' AutoCompleteType.Disabled and the explicit autocomplete attribute below both tell
            ' the browser not to offer saved entries.
            control.AutoCompleteType = AutoCompleteType.Disabled
            ' IAttributeAccessor.SetAttribute stores the pair in the control's Attributes
            ' collection, which the control writes onto its input tag as given.
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 25497, 137, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control137() As System.Web.UI.LiteralControl
            ' Same row shape for "Confirm Password": a plain-HTML caption, the colon cell, then
            ' the value cell holding ConfirmPassword.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">Confirm Password</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 25634, 571, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlConfirmPassword() As TextBox
            Dim control As TextBox = New TextBox()
            ' ConfirmPassword repeats Password's width, mode and autocomplete settings, so the two
            ' inputs render alike. Comparing them is left to code that reads both Text values.
            ConfirmPassword = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "ConfirmPassword"
            control.Width = New Unit(300.0R, UnitType.Pixel)
            control.TextMode = TextBoxMode.Password
            control.AutoCompleteType = AutoCompleteType.Disabled
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 26205, 144, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control138() As System.Web.UI.LiteralControl
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">Choose Reason</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 26349, 568, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlResetReasons() As Telerik.Web.UI.RadComboBox
            ' No items are added here, so the reason list is empty at build time and stays empty
            ' until items are added to ResetReasons elsewhere.
            Dim control As Telerik.Web.UI.RadComboBox = New Telerik.Web.UI.RadComboBox()
            ResetReasons = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "ResetReasons"
            ' Selects the "Metro" skin of the Telerik control. Because it is set after
            ' ApplyStyleSheetSkin, it overrides any skin the theme supplied.
            control.Skin = "Metro"
            control.Width = New Unit(305.0R, UnitType.Pixel)
            ' The drop-down list can be 400px wide while the input stays 305px, so long reason
            ' texts fit without widening the form.
            control.DropDownWidth = New Unit(400.0R, UnitType.Pixel)
            ' Choosing a reason submits the page at once, so the server sees the new selection
            ' without a separate submit button.
            control.AutoPostBack = True
            ' That postback skips page validators, so picking a reason while the password fields
            ' are empty or mismatched raises no validation errors. Any typed passwords are still
            ' cleared by the round trip.
            control.CausesValidation = False
            ' EmptyMessage is a prompt shown while nothing is selected or typed. It is not an
            ' item, so it never becomes the selected value.
            control.EmptyMessage = "-- Please Select Reason --"
            ' With boundary detection turned off below, the list opens downward even near the
            ' bottom of the window, and MaxHeight caps it at 300px so longer lists scroll.
            control.ExpandDirection = Telerik.Web.UI.RadComboBoxExpandDirection.Down
            control.EnableScreenBoundaryDetection = False
            control.MaxHeight = New Unit(300.0R, UnitType.Pixel)
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 26917, 496, False})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control139() As System.Web.UI.LiteralControl
            ' This row has an empty caption cell but still the ":" cell, so OtherReason lines up
            ' under ResetReasons as a second line of the reason input.
            Dim control As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                            <tr>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;""></td>" & vbCrLf & "                                                                <td style=""vertical-align: top; width: 20px; height: 25px;"">&nbsp;:&nbsp;</td>" & vbCrLf & "                                                            <td style=""vertical-align: top; height: 25px;"">")
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 27413, 563, True})
            Return control
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlOtherReason() As TextBox
            Dim control As TextBox = New TextBox()
            ' OtherReason is kept in its field so page code can enable it and read a typed reason.
            OtherReason = control
            control.ApplyStyleSheetSkin(Me)
            control.ID = "OtherReason"
            control.Width = New Unit(300.0R, UnitType.Pixel)
            control.TextMode = TextBoxMode.SingleLine
            control.AutoCompleteType = AutoCompleteType.Disabled
            DirectCast(control, System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            ' The input renders disabled. Browsers do not submit disabled fields, so while it
            ' stays disabled the server keeps the Text set here.
            control.Enabled = False
            ' This is real Text, not a placeholder attribute. Code reading OtherReason.Text while
            ' the box is disabled gets "-- Specify other reason --" rather than an empty string,
            ' and once the box is enabled the user sees that string as content to replace.
            control.Text = "-- Specify other reason --"
            ' The italic style and the dim grey colour below mark the hint visually. They stay in
            ' effect after the user types unless code changes them.
            control.Font.Italic = True
            control.ForeColor = System.Drawing.Color.DimGray
            Me.__PageInspector_SetTraceData(New Object() {control, Nothing, 27976, 231, False})
            Return control
        End Function
    End Class
End Namespace
