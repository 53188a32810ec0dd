' Builds the user edit page's control tree in code, as a chain of functions that each create one
' control, set its properties and return it to a parent. __BuildControlTree adds the page's
' top-level pieces, __BuildControlform1 fills the form, and __BuildControlMainPanel fills the main
' panel with tabs, buttons, validators and a validation summary. Parents add children in the order
' they call the build functions, so rendered output follows that call order. FrameworkInitialize
' starts the build after the base setup and registers file dependencies once the tree exists.
Namespace ASP

    Partial Public Class admin_passwordresetportal_users_edit_aspx
        Inherits Global.admin_passwordresetportal_users_edit

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control222() As Global.System.Web.UI.LiteralControl
            ' Whitespace-only literal that keeps the rendered markup laid out between the
            ' validators; it carries no behaviour, but dropping it changes the page's output text.
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 50862, 10, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator4() As Global.System.Web.UI.WebControls.RequiredFieldValidator
            Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
            ' Store the validator in the page field before configuring it, so code elsewhere in
            ' the page class can reach the same instance by its field name.
            Me.RequiredFieldValidator4 = __ctrl
            ' The stylesheet skin is applied before the properties below are set, so values set
            ' here win over any theme values for the same properties.
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RequiredFieldValidator4"
            ' ControlToValidate is only an ID, resolved in the same naming container when
            ' validation runs; if no control with ID TOTPTimeStep exists there, the validator
            ' throws instead of passing.
            __ctrl.ControlToValidate = "TOTPTimeStep"
            ' Display None keeps this validator from drawing its own message, so the text below
            ' reaches the user only through ValidationSummary1.
            __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
            __ctrl.ErrorMessage = "TOTP Time Step is a required field"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 50872, 199, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control223() As Global.System.Web.UI.LiteralControl
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51071, 10, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator5() As Global.System.Web.UI.WebControls.RequiredFieldValidator
            Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
            Me.RequiredFieldValidator5 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RequiredFieldValidator5"
            ' Same pattern as RequiredFieldValidator4, bound by ID to HOTPUserCounter; renaming
            ' that control without changing this string breaks validation.
            __ctrl.ControlToValidate = "HOTPUserCounter"
            __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
            __ctrl.ErrorMessage = "HOTP Counter is a required field"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51081, 200, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control224() As Global.System.Web.UI.LiteralControl
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51281, 10, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRequiredFieldValidator6() As Global.System.Web.UI.WebControls.RequiredFieldValidator
            Dim __ctrl As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
            Me.RequiredFieldValidator6 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "RequiredFieldValidator6"
            ' Bound by ID to HOTPOTPDigits; an empty value fails this check before any other check
            ' on the field can pass.
            __ctrl.ControlToValidate = "HOTPOTPDigits"
            __ctrl.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.None
            __ctrl.ErrorMessage = "HOTP Number of Digits is a required field"
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51291, 207, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control225() As Global.System.Web.UI.LiteralControl
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51498, 12, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlValidationSummary1() As Global.System.Web.UI.WebControls.ValidationSummary
            Dim __ctrl As Global.System.Web.UI.WebControls.ValidationSummary = New Global.System.Web.UI.WebControls.ValidationSummary()
            Me.ValidationSummary1 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ValidationSummary1"
            ' Fixed 67-pixel height; since ShowSummary is False below, no inline summary is drawn,
            ' so this height has no visible summary content to hold.
            __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(67.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
            ' With ShowMessageBox True and ShowSummary False, every failing validator's
            ' ErrorMessage is shown in a browser message box and nothing is written into the page.
            __ctrl.ShowMessageBox = True
            __ctrl.ShowSummary = False
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51510, 120, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control226() As Global.System.Web.UI.LiteralControl
            ' Closes two div elements opened earlier in the panel's markup; moving this literal or
            ' the controls around it would leave the HTML unbalanced.
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        </div>" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51630, 42, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Global.Telerik.Web.UI.RadAjaxPanel
            Dim __ctrl As Global.Telerik.Web.UI.RadAjaxPanel = New Global.Telerik.Web.UI.RadAjaxPanel()
            ' Assigned to the page field before its children are built, so MainPanel is already
            ' set while the nested build functions run.
            Me.MainPanel = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "MainPanel"
            ' 100 percent in both directions makes the panel fill its container, and the overflow
            ' style below lets its content scroll inside it.
            __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.Height = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            __ctrl.CssClass = "mainPanel"
            ' IAttributeAccessor writes the style attribute as raw text, which is how the
            ' !important rule reaches the browser unchanged.
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "overflow: auto !important;")
            ' Children are added in this exact order: tab strip and multipage first, then save and
            ' cancel buttons, then every validator, then the summary, then the closing div markup.
            Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(Me.__BuildControl__control93())
            __parser.AddParsedSubObject(Me.__BuildControlImage2())
            __parser.AddParsedSubObject(Me.__BuildControl__control94())
            __parser.AddParsedSubObject(Me.__BuildControlRadCodeBlock2())
            __parser.AddParsedSubObject(Me.__BuildControl__control97())
            __parser.AddParsedSubObject(Me.__BuildControlRadTabStrip1())
            __parser.AddParsedSubObject(Me.__BuildControl__control102())
            __parser.AddParsedSubObject(Me.__BuildControlRadMultiPage1())
            __parser.AddParsedSubObject(Me.__BuildControl__control213())
            __parser.AddParsedSubObject(Me.__BuildControlSaveButton())
            __parser.AddParsedSubObject(Me.__BuildControl__control215())
            __parser.AddParsedSubObject(Me.__BuildControlCancelButton())
            __parser.AddParsedSubObject(Me.__BuildControl__control217())
            __parser.AddParsedSubObject(Me.__BuildControlRegularExpressionValidator3())
            __parser.AddParsedSubObject(Me.__BuildControl__control218())
            __parser.AddParsedSubObject(Me.__BuildControlRegularExpressionValidator4())
            __parser.AddParsedSubObject(Me.__BuildControl__control219())
            __parser.AddParsedSubObject(Me.__BuildControlRegularExpressionValidator5())
            __parser.AddParsedSubObject(Me.__BuildControl__control220())
            __parser.AddParsedSubObject(Me.__BuildControlRegularExpressionValidator6())
            __parser.AddParsedSubObject(Me.__BuildControl__control221())
            ' Each validator sits in this panel next to the fields it checks, so it shares their
            ' naming container and its ControlToValidate ID resolves there.
            __parser.AddParsedSubObject(Me.__BuildControlRequiredFieldValidator3())
            __parser.AddParsedSubObject(Me.__BuildControl__control222())
            __parser.AddParsedSubObject(Me.__BuildControlRequiredFieldValidator4())
            __parser.AddParsedSubObject(Me.__BuildControl__control223())
            __parser.AddParsedSubObject(Me.__BuildControlRequiredFieldValidator5())
            __parser.AddParsedSubObject(Me.__BuildControl__control224())
            __parser.AddParsedSubObject(Me.__BuildControlRequiredFieldValidator6())
            __parser.AddParsedSubObject(Me.__BuildControl__control225())
            ' The summary is added after all validators so it follows them in the output; it
            ' gathers messages from every validator in the same validation group.
            __parser.AddParsedSubObject(Me.__BuildControlValidationSummary1())
            ' Must stay the panel's last child so the two closing div tags render after everything
            ' the panel holds.
            __parser.AddParsedSubObject(Me.__BuildControl__control226())
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 10405, 41290, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control227() As Global.System.Web.UI.LiteralControl
            ' Closes one more div after the main panel; together with the two closed inside the
            ' panel this balances the wrappers opened before it.
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51695, 26, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlQueryEventLogsButton2() As Global.System.Web.UI.WebControls.LinkButton
            Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton = New Global.System.Web.UI.WebControls.LinkButton()
            Me.QueryEventLogsButton2 = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "QueryEventLogsButton2"
            ' display: none keeps the link in the page but out of sight, so it cannot be clicked
            ' on screen and can only be activated from script.
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51721, 98, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control228() As Global.System.Web.UI.LiteralControl
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51819, 10, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHiddenGoogleSecretKey() As Global.System.Web.UI.WebControls.TextBox
            Dim __ctrl As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
            Me.HiddenGoogleSecretKey = __ctrl
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "HiddenGoogleSecretKey"
            ' Hidden by style rather than by Visible False, so the text box still renders and its
            ' value is still posted back with the form.
            CType(__ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51829, 92, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control229() As Global.System.Web.UI.LiteralControl
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "         " & vbCrLf & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51921, 19, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As Global.System.Web.UI.HtmlControls.HtmlForm
            Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlForm = New Global.System.Web.UI.HtmlControls.HtmlForm()
            ' Unlike the other controls, the form gets no ApplyStyleSheetSkin call, so no theme
            ' values are applied to it.
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            ' The leading literal is built first and added first so markup before the script
            ' manager renders ahead of it.
            Dim __firstLiteral As Global.System.Web.UI.LiteralControl = Me.__BuildControl__control7()
            Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__firstLiteral)
            ' The script manager comes before the AJAX manager and the main panel, so it is
            ' already in the form when the controls that depend on it are added.
            __parser.AddParsedSubObject(Me.__BuildControlRadScriptManager1())
            __parser.AddParsedSubObject(Me.__BuildControl__control8())
            __parser.AddParsedSubObject(Me.__BuildControlRadAjaxManager1())
            __parser.AddParsedSubObject(Me.__BuildControl__control92())
            ' The main panel and everything inside it are built during this single call, before
            ' the hidden controls that follow it in the form.
            __parser.AddParsedSubObject(Me.__BuildControlMainPanel())
            __parser.AddParsedSubObject(Me.__BuildControl__control227())
            __parser.AddParsedSubObject(Me.__BuildControlQueryEventLogsButton2())
            __parser.AddParsedSubObject(Me.__BuildControl__control228())
            __parser.AddParsedSubObject(Me.__BuildControlHiddenGoogleSecretKey())
            __parser.AddParsedSubObject(Me.__BuildControl__control229())
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1732, 50215, False})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control230() As Global.System.Web.UI.LiteralControl
            ' Final literal closing body and html; it is added last in __BuildControlTree, so
            ' nothing may be added to the page after it.
            Dim __ctrl As Global.System.Web.UI.LiteralControl = New Global.System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 51947, 20, True})
            Return __ctrl
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_passwordresetportal_users_edit_aspx)
            ' Always forces view state encryption for this page regardless of whether any control
            ' asks for it.
            __ctrl.ViewStateEncryptionMode = Global.System.Web.UI.ViewStateEncryptionMode.Always
            ' Culture is set before any child control is built, so values that depend on culture
            ' are created under the right culture.
            Me.InitializeCulture()
            Dim __firstLiteral As Global.System.Web.UI.LiteralControl = Me.__BuildControl__control2()
            Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
            ' Page order is leading literal, head, literal, form, closing literal; the form must
            ' come before the closing body and html markup.
            __parser.AddParsedSubObject(__firstLiteral)
            __parser.AddParsedSubObject(Me.__BuildControlHead1())
            __parser.AddParsedSubObject(Me.__BuildControl__control6())
            __parser.AddParsedSubObject(Me.__BuildControlform1())
            __parser.AddParsedSubObject(Me.__BuildControl__control230())
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base setup runs before the tree is built.
            MyBase.FrameworkInitialize()
            ' The string resource pointer is set before the tree is built, so build code that
            ' reads literal text from it finds it already in place.
            Me.SetStringResourcePointer(admin_passwordresetportal_users_edit_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Dependencies are added after the tree exists; the list tells the framework which
            ' files this page relies on.
            Me.AddWrappedFileDependencies(admin_passwordresetportal_users_edit_aspx.__fileDependencies)
            ' Request validation is off for this page through web.config (pages validateRequest),
            ' so the framework does not reject posted markup in this page's fields.
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns the same fixed value on every call, so every instance of this page type
            ' reports one identical hash.
            Return 1681559160
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
            ' Adds no logic of its own; the request is handled entirely by the base page, which
            ' runs FrameworkInitialize and so builds the tree.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
