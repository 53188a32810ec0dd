Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.Caching
Imports System.Web.SessionState
Imports System.Web.Security
Imports System.Web.Profile
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    ''' <summary>
    ''' Builds the part of the user edit page that holds the account lockout monitoring tab, the tab
    ''' container around it, the Save and Cancel buttons and the TOTP and HOTP field validators.
    ''' Each builder creates one control, stores it in the matching page field, applies the theme
    ''' skin, sets its properties and returns it to a parent builder. The parent appends children
    ''' with IParserAccessor.AddParsedSubObject, and the order of those calls is the order the
    ''' controls render in. RadMultiPage1 takes three page views, the last being RadPageView1, which
    ''' holds the query button, loading image, event log label and RadGrid2. RadGrid2's column and
    ''' settings helpers fill the grid's own sub-objects, and its template columns HTML-encode each
    ''' row's values during data binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlloadingImage1() As Global.System.Web.UI.WebControls.Image
        Dim ctrl As Global.System.Web.UI.WebControls.Image = New Global.System.Web.UI.WebControls.Image()
        ' The page field is set before configuration, so code using loadingImage1 later gets this
        ' same instance that is placed in the tree.
        loadingImage1 = ctrl
        ' The skin is applied before any property is set, so the explicit values below override
        ' whatever the theme's skin assigns.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "loadingImage1"
        ctrl.ImageUrl = "~/images/loading.gif"
        ' The style goes through IAttributeAccessor as one raw attribute string, so it renders
        ' exactly as written. display: none means the image starts hidden.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none; width: 16px; height: 16px; padding-left: 6px; padding-right: 5px; margin-bottom: -15px;")
        ' Hands the control to the page-inspector hook. Throughout this file the last element is
        ' True for plain literal text and False for server controls.
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45992, 190, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control194() As LiteralControl
        ' Ends the table cell that holds the loading image, after a non-breaking space, and opens
        ' the cell that EventLogLabel renders into.
        Dim ctrl As LiteralControl = New LiteralControl("&nbsp;</td>" & vbCrLf & "                                <td>")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46182, 49, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlEventLogLabel() As Label
        Dim ctrl As Label = New Label()
        EventLogLabel = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "EventLogLabel"
        ' The text starts empty, so the label renders no visible text until something assigns it.
        ctrl.Text = ""
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46231, 65, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control195() As LiteralControl
        ' Closes the table around the query button, image and label, then adds two line breaks
        ' before the grid that follows in RadPageView1.
        Dim ctrl As LiteralControl = New LiteralControl("</td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                        " & vbCrLf & "                        <br /><br />" & vbCrLf & "                        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46296, 164, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control198() As Telerik.Web.UI.GridDateTimeColumn
        ' First grid column, bound to the AuditDate field of each data row.
        Dim ctrl As Telerik.Web.UI.GridDateTimeColumn = New Telerik.Web.UI.GridDateTimeColumn()
        ctrl.DataField = "AuditDate"
        ctrl.HeaderText = "Date"
        ctrl.SortExpression = "AuditDate"
        ctrl.UniqueName = "AuditDate"
        ' DataType DateTime makes sorting and filtering on this column compare dates rather than
        ' text.
        ctrl.DataType = GetType(System.DateTime)
        ' Item and header widths are both 150 pixels so the cells line up with their header.
        ctrl.ItemStyle.Width = New Unit(150.0R, UnitType.Pixel)
        ctrl.HeaderStyle.Width = New Unit(150.0R, UnitType.Pixel)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control201() As DataBoundLiteralControl
        ' One static slot, never filled here, and one data-bound slot, so the literal renders only
        ' the encoded Activity value.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
        ctrl.TemplateControl = Me
        ' The handler runs when the row's template content is data-bound and writes the current
        ' row's value into the literal.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control201
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 47530, 56, False})
        Return ctrl
    End Function

    Public Sub __DataBind__control201(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Telerik.Web.UI.GridItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        ' Eval reads Activity from the current data item, and ToString turns it into text before
        ' encoding. HtmlEncode makes markup in the value display as text, so a value of <b>
        ' renders as &lt;b&gt;.
        target.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("Activity").ToString()), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control200(ByVal __ctrl As Control)
        ' Runs once for each grid row the template is instantiated into, so every row gets its own
        ' new literal and its own DataBinding handler.
        Dim literal As DataBoundLiteralControl = __BuildControl__control201()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Gets the Activity column's ItemStyle but sets nothing on it, so the column keeps the grid's
    ''' default item styling.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control202(ByVal __ctrl As TableItemStyle)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control199() As Telerik.Web.UI.GridTemplateColumn
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
        ' The template is built by __BuildControl__control200. No value-extraction method is
        ' passed, so the template only displays data and reads nothing back from the row.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control200), Nothing)
        ctrl.DataField = "Activity"
        ctrl.UniqueName = "Activity"
        ctrl.SortExpression = "Activity"
        ctrl.HeaderText = "Activity"
        ctrl.DataType = GetType(String)
        ' Changing the filter box for this column posts back at once, and rows are kept when
        ' Activity contains the typed text.
        ctrl.AutoPostBackOnFilter = True
        ctrl.CurrentFilterFunction = Telerik.Web.UI.GridKnownFunction.Contains
        __BuildControl__control202(ctrl.ItemStyle)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control205() As DataBoundLiteralControl
        ' Two static strings wrap the single data-bound slot, so the output is whitespace, then
        ' the encoded Description, then whitespace.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & "                                        ")
        ctrl.SetStaticString(1, vbCrLf & "                                    ")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control205
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 47959, 90, False})
        Return ctrl
    End Function

    Public Sub __DataBind__control205(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Telerik.Web.UI.GridItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.GridItem)
        ' Unlike the Activity binding, the Eval result goes straight to the Object overload of
        ' HtmlEncode with no ToString call first.
        target.SetDataBoundString(0, System.Convert.ToString(HttpUtility.HtmlEncode(Me.Eval("Description")), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control204(ByVal __ctrl As Control)
        ' Same per-row pattern as the Activity template, using the Description literal builder.
        Dim literal As DataBoundLiteralControl = __BuildControl__control205()
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
    End Sub

    ''' <summary>
    ''' Same as the Activity column: the Description column's ItemStyle is passed in and left
    ''' unchanged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control206(ByVal __ctrl As TableItemStyle)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control203() As Telerik.Web.UI.GridTemplateColumn
        Dim ctrl As Telerik.Web.UI.GridTemplateColumn = New Telerik.Web.UI.GridTemplateColumn()
        ' The Description column has no filter function or auto-postback settings, unlike
        ' Activity, so it keeps the grid's defaults for those.
        ctrl.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control204), Nothing)
        ctrl.DataField = "Description"
        ctrl.UniqueName = "Description"
        ctrl.SortExpression = "Description"
        ctrl.HeaderText = "Description"
        ctrl.DataType = GetType(String)
        __BuildControl__control206(ctrl.ItemStyle)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control197(ByVal __ctrl As Telerik.Web.UI.GridColumnCollection)
        ' Columns are added in display order: Date, Activity, Description. Changing the order of
        ' these Add calls changes the default column order on screen.
        Dim dateColumn As Telerik.Web.UI.GridDateTimeColumn = __BuildControl__control198()
        __ctrl.Add(dateColumn)
        Dim activityColumn As Telerik.Web.UI.GridTemplateColumn = __BuildControl__control199()
        __ctrl.Add(activityColumn)
        Dim descriptionColumn As Telerik.Web.UI.GridTemplateColumn = __BuildControl__control203()
        __ctrl.Add(descriptionColumn)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control196(ByVal __ctrl As Telerik.Web.UI.GridTableView)
        ' Rows are keyed by AuditDate on the server, and the same key is exposed to client-side
        ' grid script.
        __ctrl.DataKeyNames = New String() {"AuditDate"}
        __ctrl.ClientDataKeyNames = New String() {"AuditDate"}
        ' Turns on the per-column filter row that the Activity column's Contains filter depends
        ' on.
        __ctrl.AllowFilteringByColumn = True
        ' NextPrev paging shows only previous and next controls, stepping through the PageSize of
        ' 10 set on the grid.
        __ctrl.PagerStyle.Mode = Telerik.Web.UI.GridPagerMode.NextPrev
        __BuildControl__control197(__ctrl.Columns)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control207(ByVal __ctrl As Telerik.Web.UI.GridGroupingSettings)
        ' With CaseSensitive False, the grid's grouping and column filtering ignore letter case,
        ' so filtering Activity for lock also matches Lock.
        __ctrl.CaseSensitive = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control209(ByVal __ctrl As Telerik.Web.UI.GridSelecting)
        ' Rows cannot be selected on the client. Hover highlighting set in the client settings
        ' still applies.
        __ctrl.AllowRowSelect = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control210(ByVal __ctrl As Telerik.Web.UI.GridResizing)
        ' Columns can be resized or sized to fit their content, while rows keep a fixed height.
        __ctrl.AllowResizeToFit = True
        __ctrl.AllowColumnResize = True
        __ctrl.AllowRowResize = False
        ' The grid's overall width stays the same when a column is resized, and content is not
        ' clipped during the resize.
        __ctrl.ResizeGridOnColumnResize = False
        __ctrl.ClipCellContentOnResize = False
        __ctrl.EnableRealTimeResize = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control208(ByVal __ctrl As Telerik.Web.UI.GridClientSettings)
        ' Columns can be dragged to a new position, but with ReorderColumnsOnClient False the new
        ' order is applied on the server.
        __ctrl.AllowColumnsReorder = True
        __ctrl.ReorderColumnsOnClient = False
        __ctrl.ColumnsReorderMethod = Telerik.Web.UI.GridClientSettings.GridColumnsReorderMethod.Reorder
        __ctrl.EnableRowHoverStyle = True
        ' Row selection and resizing settings live on their own sub-objects, which are configured
        ' by the two helpers below.
        __BuildControl__control209(__ctrl.Selecting)
        __BuildControl__control210(__ctrl.Resizing)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadGrid2() As Telerik.Web.UI.RadGrid
        ' Audit grid shown on the lockout monitoring tab, filled from data assigned elsewhere and
        ' laid out by the helpers called below.
        Dim ctrl As Telerik.Web.UI.RadGrid = New Telerik.Web.UI.RadGrid()
        RadGrid2 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadGrid2"
        ctrl.AllowPaging = True
        ctrl.AllowSorting = True
        ctrl.Skin = "Metro"
        ' AutoGenerateColumns False means only the three columns defined above appear, even if the
        ' data source has more fields.
        ctrl.AutoGenerateColumns = False
        ctrl.PageSize = 10
        ' With LINQ expressions off, the grid builds its filter expressions as strings rather than
        ' LINQ.
        ctrl.EnableLinqExpressions = False
        ctrl.ShowStatusBar = True
        ' Table view, grouping and client settings are filled in place through the grid's own
        ' properties, not assigned as new objects.
        __BuildControl__control196(ctrl.MasterTableView)
        __BuildControl__control207(ctrl.GroupingSettings)
        __BuildControl__control208(ctrl.ClientSettings)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 46460, 2432, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control211() As LiteralControl
        ' Closes the div that wraps the grid.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 48892, 46, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadPageView1() As Telerik.Web.UI.RadPageView
        ' Lockout monitoring tab content. It is the third and last page view added to
        ' RadMultiPage1.
        Dim ctrl As Telerik.Web.UI.RadPageView = New Telerik.Web.UI.RadPageView()
        RadPageView1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadPageView1"
        Dim openingLiteral As LiteralControl = __BuildControl__control191()
        Dim queryButton As LinkButton
        Dim buttonLiteral As LiteralControl
        Dim loadingImage As Global.System.Web.UI.WebControls.Image
        Dim imageLiteral As LiteralControl
        Dim logLabel As Label
        Dim labelLiteral As LiteralControl
        Dim grid As Telerik.Web.UI.RadGrid
        Dim closingLiteral As LiteralControl
        ' Children are appended in markup order: opening text, query button, text, loading image,
        ' a cell break, label, table close, grid, closing text.
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(openingLiteral)
        ' The button is created right before it is appended, so its page field is set before the
        ' later siblings are built.
        queryButton = __BuildControlQueryEventLogsButton()
        parser.AddParsedSubObject(queryButton)
        buttonLiteral = __BuildControl__control193()
        parser.AddParsedSubObject(buttonLiteral)
        loadingImage = __BuildControlloadingImage1()
        parser.AddParsedSubObject(loadingImage)
        imageLiteral = __BuildControl__control194()
        parser.AddParsedSubObject(imageLiteral)
        logLabel = __BuildControlEventLogLabel()
        parser.AddParsedSubObject(logLabel)
        labelLiteral = __BuildControl__control195()
        parser.AddParsedSubObject(labelLiteral)
        grid = __BuildControlRadGrid2()
        parser.AddParsedSubObject(grid)
        closingLiteral = __BuildControl__control211()
        parser.AddParsedSubObject(closingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 45347, 3613, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control212() As LiteralControl
        ' Marks the end of the lockout monitoring tab in the rendered HTML.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                <!-- End of Account Account Lockout Monitoring Tab -->" & vbCrLf & "                         " & vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 48960, 117, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadMultiPage1() As Telerik.Web.UI.RadMultiPage
        ' Tab container whose three page views make up the tabs of the edit page.
        Dim ctrl As Telerik.Web.UI.RadMultiPage = New Telerik.Web.UI.RadMultiPage()
        RadMultiPage1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RadMultiPage1"
        ' Index 0 shows the first page view, the account details page, when the page first loads.
        ctrl.SelectedIndex = 0
        Dim openingLiteral As LiteralControl
        Dim detailsPage As Telerik.Web.UI.RadPageView
        Dim detailsLiteral As LiteralControl
        Dim verificationsPageView As Telerik.Web.UI.RadPageView
        Dim verificationsLiteral As LiteralControl
        Dim auditPage As Telerik.Web.UI.RadPageView
        Dim closingLiteral As LiteralControl
        Dim parser As IParserAccessor
        ' The container is 1045 pixels wide and uses the multiPage CSS class.
        ctrl.Width = New Unit(1045.0R, UnitType.Pixel)
        ctrl.CssClass = "multiPage"
        openingLiteral = __BuildControl__control103()
        parser = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(openingLiteral)
        ' Page views are added as details, verifications, then the lockout audit view. Their
        ' positions among the non-literal children are what SelectedIndex counts.
        detailsPage = __BuildControlAccountDetailsPage()
        parser.AddParsedSubObject(detailsPage)
        detailsLiteral = __BuildControl__control142()
        parser.AddParsedSubObject(detailsLiteral)
        verificationsPageView = __BuildControlVerificationsPage()
        parser.AddParsedSubObject(verificationsPageView)
        verificationsLiteral = __BuildControl__control190()
        parser.AddParsedSubObject(verificationsLiteral)
        auditPage = __BuildControlRadPageView1()
        parser.AddParsedSubObject(auditPage)
        closingLiteral = __BuildControl__control212()
        parser.AddParsedSubObject(closingLiteral)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 12158, 36942, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control213() As LiteralControl
        ' Closes the outer layout table and opens a 1050 pixel right-aligned div for the Save and
        ' Cancel links.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & vbCrLf & "        <div style=""width: 1050px; text-align: right; padding-top: 8px;"">" & vbCrLf & "            ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49100, 151, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control214() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl("Save")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49317, 4, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlSaveButton() As LinkButton
        ' The Save link's visible text is the child literal "Save", not its Text property.
        Dim ctrl As LinkButton = New LinkButton()
        ' CausesValidation keeps its default of True, so clicking Save runs the validators built
        ' below before any click handling proceeds.
        SaveButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "SaveButton"
        ctrl.CssClass = "stLink2"
        Dim literal As LiteralControl = __BuildControl__control214()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49251, 87, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control215() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "            ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49338, 14, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control216() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl("Cancel")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49445, 6, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCancelButton() As LinkButton
        ' Cancel link, styled like Save with the stLink2 class.
        Dim ctrl As LinkButton = New LinkButton()
        CancelButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CancelButton"
        ctrl.CssClass = "stLink2"
        ' Cancel skips validation, so it can post back even when the TOTP or HOTP fields hold
        ' invalid values.
        ctrl.CausesValidation = False
        Dim literal As LiteralControl = __BuildControl__control216()
        Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
        parser.AddParsedSubObject(literal)
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49352, 116, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control217() As LiteralControl
        ' Closes the button div. The validators built next render no visible text, so their
        ' position does not affect the layout.
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49468, 36, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator3() As RegularExpressionValidator
        ' Checks the TOTPClockDrift input on postback and on the client.
        Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
        RegularExpressionValidator3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RegularExpressionValidator3"
        ctrl.ControlToValidate = "TOTPClockDrift"
        ' Display None keeps the validator from rendering its message in place, but the
        ' ErrorMessage stays available to any validation summary on the page.
        ctrl.Display = ValidatorDisplay.None
        ' The whole value must match, so only a run of digits passes. For example, 30 passes,
        ' while -5, 3.5 and 30s fail. An empty value is not checked by this validator.
        ctrl.ValidationExpression = "\b\d+\b"
        ctrl.ErrorMessage = "Please enter a positive integer value for the TOTP Clock Drift setting"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49504, 280, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control218() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49784, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator4() As RegularExpressionValidator
        Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
        RegularExpressionValidator4 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RegularExpressionValidator4"
        ' Same digits-only rule, applied to the TOTPTimeStep input.
        ctrl.ControlToValidate = "TOTPTimeStep"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ValidationExpression = "\b\d+\b"
        ctrl.ErrorMessage = "Please enter a positive integer value for the TOTP Time Step setting"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 49794, 276, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control219() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50070, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator5() As RegularExpressionValidator
        Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
        RegularExpressionValidator5 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RegularExpressionValidator5"
        ' Same digits-only rule for the HOTPUserCounter input. Like the others, it does not check
        ' an empty value.
        ctrl.ControlToValidate = "HOTPUserCounter"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ValidationExpression = "\b\d+\b"
        ctrl.ErrorMessage = "Please enter a positive integer value for the HOTP Counter field"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50080, 275, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control220() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50355, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRegularExpressionValidator6() As RegularExpressionValidator
        Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
        RegularExpressionValidator6 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RegularExpressionValidator6"
        ' Same digits-only rule for the HOTPOTPDigits input.
        ctrl.ControlToValidate = "HOTPOTPDigits"
        ctrl.Display = ValidatorDisplay.None
        ctrl.ValidationExpression = "\b\d+\b"
        ctrl.ErrorMessage = "Please enter a positive integer value for the HOTP Number of Digits setting"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50365, 284, False})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control221() As LiteralControl
        Dim ctrl As LiteralControl = New LiteralControl(vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50649, 10, True})
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRequiredFieldValidator3() As RequiredFieldValidator
        ' Works with RegularExpressionValidator3 on TOTPClockDrift: an empty value fails here, and
        ' a non-empty value is then checked by the digits-only pattern.
        Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
        RequiredFieldValidator3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "RequiredFieldValidator3"
        ctrl.ControlToValidate = "TOTPClockDrift"
        ' Uses Display None like the regex validators, so its message also appears only through a
        ' summary, not beside the field.
        ctrl.Display = ValidatorDisplay.None
        ctrl.ErrorMessage = "TOTP Clock Drift is a required field"
        Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 50659, 203, False})
        Return ctrl
    End Function
End Class
End Namespace
