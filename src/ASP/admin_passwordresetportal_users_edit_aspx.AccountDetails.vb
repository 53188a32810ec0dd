Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    ''' <summary>
    ''' Builds part of the edit-user page's control tree: the closing tag of a heading block, a
    ''' horizontal strip of three tabs, and the first rows of an account-details table that mixes
    ''' read-only labels with two editable text boxes. Each builder constructs one control and, for
    ''' most non-literal controls, applies the page's stylesheet skin before setting its own
    ''' properties. Every control that has an ID is stored in the page field of the same name. Each
    ''' returned control is passed with a five-element array to __PageInspector_SetTraceData. Static
    ''' markup sits in LiteralControl instances whose HTML tags open in one literal and close in a
    ''' later one, so the markup is only balanced when the literals are emitted in the sequence
    ''' shown. RadCodeBlock2 and RadTabStrip1 are composites that call the smaller builders
    ''' themselves.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control96() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl("</h3>" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11422, 23, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Composite builder whose three AddParsedSubObject calls set the render order: the literal
    ''' from __BuildControl__control95 first, UserLabel second, and the literal from
    ''' __BuildControl__control96 last. The result is an opening h3 tag, the label's text, then the
    ''' closing h3 tag, so reordering these calls breaks the heading.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadCodeBlock2() As Global.Telerik.Web.UI.RadCodeBlock
        Dim __ctrl As Global.Telerik.Web.UI.RadCodeBlock
        __ctrl = New Global.Telerik.Web.UI.RadCodeBlock()
        ' The field assignment lets page code reach this code block through RadCodeBlock2 once the
        ' tree is built. Unlike most builders here, this one does not call ApplyStyleSheetSkin.
        Me.RadCodeBlock2 = __ctrl
        __ctrl.ID = "RadCodeBlock2"
        Dim __ctrl1 As Global.System.Web.UI.LiteralControl
        __ctrl1 = Me.__BuildControl__control95()
        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        Dim __ctrl3 As Global.System.Web.UI.LiteralControl
        ' Children are passed through IParserAccessor.AddParsedSubObject. This is the entry point
        ' ASP.NET uses for markup nested inside a control, so RadCodeBlock2 receives these three
        ' children as if they had been written between its tags.
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        ' __BuildControlUserLabel, defined in the AjaxManager partial file, also assigns the
        ' UserLabel field. After this call, the page field and the label rendered inside the
        ' heading are the same instance.
        __ctrl2 = Me.__BuildControlUserLabel()
        __parser.AddParsedSubObject(__ctrl2)
        __ctrl3 = Me.__BuildControl__control96()
        __parser.AddParsedSubObject(__ctrl3)
        ' In this class, the last element of the trace array is False for server controls such as
        ' this code block and True for every LiteralControl.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11229, 239, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Spacer literal holding only two line breaks and indentation. It sits between the heading
    ''' block and the tab strip and changes only the whitespace sent to the browser.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control97() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11468, 20, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' First tab. __BuildControl__control98 adds it at index 0, which is the index RadTabStrip1
    ''' selects by default through SelectedIndex = 0.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control99() As Global.Telerik.Web.UI.RadTab
        Dim __ctrl As Global.Telerik.Web.UI.RadTab
        __ctrl = New Global.Telerik.Web.UI.RadTab()
        ' The skin is applied before Text is assigned, so the caption set on the next line takes
        ' precedence over any value a stylesheet skin supplies for RadTab.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Account Details"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11721, 56, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Second tab, which lands at index 1 because __BuildControl__control98 adds it after the
    ''' Account Details tab.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control100() As Global.Telerik.Web.UI.RadTab
        Dim __ctrl As Global.Telerik.Web.UI.RadTab
        __ctrl = New Global.Telerik.Web.UI.RadTab()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Verification Methods"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11803, 61, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Third and last tab, added at index 2. Adding a fourth tab would need a new builder and
    ''' another Add call in __BuildControl__control98.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control101() As Global.Telerik.Web.UI.RadTab
        Dim __ctrl As Global.Telerik.Web.UI.RadTab
        __ctrl = New Global.Telerik.Web.UI.RadTab()
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.Text = "Account Lockout Monitoring"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11890, 67, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the strip's live Tabs collection in place instead of returning a new collection. The
    ''' three Add calls fix the tab indexes at 0, 1 and 2. Reordering them changes which caption
    ''' SelectedIndex = 0 marks as active, and the position each tab holds relative to
    ''' RadMultiPage1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control98(ByVal __ctrl As Global.Telerik.Web.UI.RadTabCollection)
        Dim __ctrl1 As Global.Telerik.Web.UI.RadTab = Me.__BuildControl__control99()
        __ctrl.Add(__ctrl1)
        Dim __ctrl2 As Global.Telerik.Web.UI.RadTab = Me.__BuildControl__control100()
        __ctrl.Add(__ctrl2)
        Dim __ctrl3 As Global.Telerik.Web.UI.RadTab = Me.__BuildControl__control101()
        __ctrl.Add(__ctrl3)
    End Sub

    ''' <summary>
    ''' Builds the tab strip that sits directly above the tab content. Its tabs are filled in only
    ''' after all of the strip's own properties are set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlRadTabStrip1() As Global.Telerik.Web.UI.RadTabStrip
        Dim __ctrl As Global.Telerik.Web.UI.RadTabStrip
        __ctrl = New Global.Telerik.Web.UI.RadTabStrip()
        Me.RadTabStrip1 = __ctrl
        ' The skin is applied first. The explicit Orientation, Width, SelectedIndex, Skin and
        ' CausesValidation values set below therefore override stylesheet-skin values for this
        ' control.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadTabStrip1"
        __ctrl.Orientation = Global.Telerik.Web.UI.TabStripOrientation.HorizontalTop
        ' Width and Skin are set through a cast to RadDataBoundControl. The width is a fixed 1047
        ' pixels, independent of the browser window.
        CType(__ctrl, Global.Telerik.Web.UI.RadDataBoundControl).Width = New Global.System.Web.UI.WebControls.Unit(1047.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' Index 0 is the Account Details tab, the first one __BuildControl__control98 adds. With
        ' exactly three tabs, only 0, 1 and 2 name an existing tab.
        __ctrl.SelectedIndex = 0
        ' The strip is linked to its content container only by the ID string RadMultiPage1.
        ' Renaming either side without the other breaks the link without a compile error.
        __ctrl.MultiPageID = "RadMultiPage1"
        CType(__ctrl, Global.Telerik.Web.UI.RadDataBoundControl).Skin = "Metro"
        ' With CausesValidation off, switching tabs does not run the page's validators, so invalid
        ' input on one tab does not stop the user moving to another.
        __ctrl.CausesValidation = False
        ' The live Tabs collection is handed over so __BuildControl__control98 can add the three
        ' tabs directly to it.
        Me.__BuildControl__control98(__ctrl.Tabs)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 11488, 538, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' The text in this literal is an HTML comment, so it reaches the browser as part of the page
    ''' rather than being removed on the server. The line breaks around it are emitted as
    ''' whitespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control102() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 12026, 132, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Marks where the Account Details tab's markup starts. Its HTML comment is also sent to the
    ''' client inside the page source.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control103() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                <!-- Beginning of Account Details Tab -->" & vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 12266, 83, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Opens the Account Details layout and leaves ten elements open: two padding divs, the outer
    ''' table with its row and cell, the fieldset, an inner padding div, and the inner table with
    ''' its first row and first caption cell. Only the legend is closed here, so this literal must
    ''' stay paired with the later literals that close these tags.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control104() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' The fieldset is a fixed 390 pixels wide. Caption cells, here and in the row separators
        ' below, are 100 pixels wide and 20 pixels tall, which keeps the label column aligned.
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                        <div style=""padding: 15px;"">" & vbCrLf & "                            <div style=""padding: 10px;"">" & vbCrLf & "                                <table style=""padding: 0px; border: 0px;"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td style=""vertical-align: top;"">" & vbCrLf & "                                            <fieldset style=""height: 100%; width: 390px;"">" & vbCrLf & "                                                <legend>User's Account Details</legend>" & vbCrLf & "                                                <div style=""padding: 10px;"">" & vbCrLf & "                                                    <table>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 12409, 855, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the UserID row. Its Text is fixed here, while the value label beside it gets no
    ''' Text in its builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel5() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label5 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label5"
        __ctrl.Text = "UserID : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 13264, 67, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Closes the caption cell and opens the value cell of the same row. This close-then-open
    ''' markup recurs for every field row, with each row getting its own literal instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control105() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 13331, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Value label for the UserID row. No Text is set here, so it renders an empty span unless code
    ''' assigns Text through the UserID field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUserID() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.UserID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "UserID"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 13552, 50, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Closes the UserID value cell and row, then opens the next row and its 100-pixel caption
    ''' cell. This row-separator markup recurs between every pair of rows in the table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control106() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 13602, 360, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the First Name row, placed in the caption cell opened by
    ''' __BuildControl__control106.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel1() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        __ctrl.Text = "First Name : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 13962, 71, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Same content as __BuildControl__control105, but built as a separate instance. A control can
    ''' have only one parent in the ASP.NET control tree, so one literal cannot serve several rows.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control107() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14033, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Displays the first name as a Label rather than a TextBox, so this value cannot be edited in
    ''' this table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlFirstName() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.FirstName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "FirstName"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14254, 53, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Row separator between First Name and Surname, with the same markup as
    ''' __BuildControl__control106.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control108() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14307, 360, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the Surname row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel3() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label3 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label3"
        __ctrl.Text = "Surname : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14667, 68, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Differs from the other value-cell openers only by a space after the opening td tag, which
    ''' adds whitespace inside the Surname cell before the label.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control109() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;""> " & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14735, 222, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Read-only display of the surname. Like FirstName, it carries no Text from this builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlSurname() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Surname = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Surname"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 14957, 51, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Row separator that closes the Surname row and opens the Email Address row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control110() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 15008, 360, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the Email Address row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel4() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label4"
        __ctrl.Text = "Email Address : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 15368, 74, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Opens the value cell that holds the EmailAddress text box.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control111() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 15442, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' First editable field in this table. Because it is a TextBox, its posted value can differ
    ''' from what was rendered, unlike the Label rows above it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlEmailAddress() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox()
        Me.EmailAddress = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "EmailAddress"
        ' The 200-pixel width is also used by UserPrincipalName, so the two input boxes line up in
        ' the value column.
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        ' MaxLength is rendered as the input's maxlength attribute, which caps typed input at 100
        ' characters in the browser.
        __ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 15663, 90, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control112() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' This row's caption cell is top-aligned. The literal ends directly at the opening td with
        ' no line break, so the caption label follows the tag with no whitespace.
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px; vertical-align: top;"">")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 15753, 315, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the UserPrincipalName row. It sits in the top-aligned cell opened just before
    ''' it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel13() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label13 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label13"
        __ctrl.Text = "UserPrincipalName : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16068, 79, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control113() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        ' The value cell is also top-aligned, so the caption and the input start on the same line
        ' even if the row grows taller.
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px; vertical-align: top;"">")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16147, 176, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Second editable field, configured like EmailAddress: 200 pixels wide with a 100-character
    ''' MaxLength.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUserPrincipalName() As Global.System.Web.UI.WebControls.TextBox
        Dim __ctrl As Global.System.Web.UI.WebControls.TextBox
        __ctrl = New Global.System.Web.UI.WebControls.TextBox()
        Me.UserPrincipalName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "UserPrincipalName"
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(200.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16323, 95, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Closes the UserPrincipalName row and opens the Office row. Its closing td is indented
    ''' differently from the other separators, which changes only the whitespace in the output.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control114() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                        </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16418, 356, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the Office row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel2() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label2"
        __ctrl.Text = "Office : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16774, 67, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control115() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 16841, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Read-only display of the office value, shown through a Label with no Text set in its
    ''' builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlOffice() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Office = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Office"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17062, 50, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Row separator between Office and Department.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control116() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17112, 360, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the Department row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel7() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label7 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label7"
        __ctrl.Text = "Department : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17472, 71, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control117() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17543, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Read-only display of the department value, reachable through the Department field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDepartment() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Department = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Department"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17764, 54, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Closes the Department row and opens the Enrolled row, the last row started in this file.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control118() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td style=""height: 20px; width: 100px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 17818, 360, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Caption for the Enrolled row, whose value is shown as an image rather than text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLabel8() As Global.System.Web.UI.WebControls.Label
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label()
        Me.Label8 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label8"
        __ctrl.Text = "Enrolled : "
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 18178, 69, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Opens the cell that holds EnrolledImage. It is the only value cell in this table that
    ''' contains an Image.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control119() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""height: 20px;"">" & vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 18247, 221, True})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Enrolled indicator image. Which picture it shows depends on what code assigns to ImageUrl
    ''' through the EnrolledImage field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlEnrolledImage() As Global.System.Web.UI.WebControls.Image
        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image()
        Me.EnrolledImage = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "EnrolledImage"
        ' A zero-pixel border stops the browser drawing a frame around the indicator.
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0.0R, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.ImageUrl = ""
        __ctrl.ImageAlign = Global.System.Web.UI.WebControls.ImageAlign.NotSet
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 18468, 107, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Only whitespace. The Enrolled value cell and row, both tables, the fieldset and the padding
    ''' divs opened by __BuildControl__control104 are all still open after it, so markup that
    ''' follows must close them in reverse order.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control120() As Global.System.Web.UI.LiteralControl
        Dim __ctrl As Global.System.Web.UI.LiteralControl
        __ctrl = New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 18575, 66, True})
        Return __ctrl
    End Function
End Class
End Namespace
