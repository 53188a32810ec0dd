Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Telerik.Web.UI

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit
    Implements Global.System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Builds the page's control tree: a head holding a doctype literal, a stylesheet link, script
    ''' tags, an empty title, a Literal named litHead and a RadCodeBlock, then body markup, a
    ''' RadScriptManager and a set of RadAjax settings. Each Ajax setting names one trigger control
    ''' and lists, by ID string, the controls refreshed when that trigger posts back. Every builder
    ''' reports its new control through __PageInspector_SetTraceData. That call, and the render-time
    ''' Begin/End tracing calls, forward to methods found by reflection, and they do nothing when
    ''' the helper type cannot be loaded. Shared fields are set once, by the first instance
    ''' constructed, and reused by every later request.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the page's string resource as returned by ReadStringResource. It is assigned only
    ''' inside the constructor's first-run block.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two-entry dependency list built in the constructor, covering the .aspx
    ''' markup and its .vb code-behind.
    ''' </summary>
    Private Shared __fileDependencies As Object
    ''' <summary>
    ''' Shared initializers run once, when the type is first used. If the helper type or a method of
    ''' this name cannot be found, the field stays Nothing and the matching wrapper below becomes a
    ''' no-op.
    ''' </summary>
    Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")
    Private Shared __PageInspector_BeginRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("BeginRenderTracing")
    Private Shared __PageInspector_EndRenderTracingMethod As MethodInfo = __PageInspector_LoadHelper("EndRenderTracing")

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        ' The path is set before anything else so that app-relative URLs, such as the stylesheet's
        ' "~/..." href, resolve against this page's location.
        Me.AppRelativeVirtualPath = "~/admin/passwordresetportal/users/edit.aspx"
        ' The shared flag limits the resource read and the dependency wrapping to the first page
        ' instance. Later instances skip this block and reuse the shared fields.
        If Not admin_passwordresetportal_users_edit_aspx.__initialized Then
            admin_passwordresetportal_users_edit_aspx.__stringResource = Me.ReadStringResource()
            ' New String(1) allocates two slots, indices 0 and 1, which are filled just below with
            ' the markup path and the code-behind path.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/admin/passwordresetportal/users/edit.aspx"
            dependencies(1) = "~/admin/passwordresetportal/users/edit.aspx.vb"
            admin_passwordresetportal_users_edit_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is set only after both shared fields are assigned, so a true flag means
            ' both hold their values.
            admin_passwordresetportal_users_edit_aspx.__initialized = True
        End If
        ' ScriptTimeout is measured in seconds, so 30,000,000 allows a request to run about 347
        ' days (30,000,000 / 86,400 ≈ 347.2).
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False turns off automatic wiring of handlers such as Page_Load by method name.
    ''' Page event handlers must therefore be attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As LiteralControl
        ' The two leading blank lines come before the DOCTYPE in the output, and the literal ends
        ' by opening the html element that the rest of the tree renders inside.
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        ' The array is handed through unchanged to the tracing helper when one is loaded.
        ' Otherwise the call has no effect.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 239, 68, True})
        Return __ctrl
    End Function

    Private Shared Function __PageInspector_LoadHelper(helperName As String) As MethodInfo
        ' The two False arguments mean a missing assembly or type returns Nothing instead of
        ' throwing, and the type name is matched with case sensitivity.
        Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
        If helperType IsNot Nothing Then
            ' GetMethod looks only for a public method with this exact name and returns Nothing
            ' when none exists.
            Return helperType.GetMethod(helperName)
        Else
            Return Nothing
        End If
    End Function

    Private Sub __PageInspector_SetTraceData(parameters As Object())
        ' This null check is what makes tracing optional. Without the helper, building and
        ' rendering proceed with no tracing at all.
        If admin_passwordresetportal_users_edit_aspx.__PageInspector_SetTraceDataMethod IsNot Nothing Then
            ' Passing Nothing as the target invokes the method as a static call, and parameters
            ' supplies its argument list.
            admin_passwordresetportal_users_edit_aspx.__PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    Private Sub __PageInspector_BeginRenderTracing(parameters As Object())
        If admin_passwordresetportal_users_edit_aspx.__PageInspector_BeginRenderTracingMethod IsNot Nothing Then
            admin_passwordresetportal_users_edit_aspx.__PageInspector_BeginRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    Private Sub __PageInspector_EndRenderTracing(parameters As Object())
        If admin_passwordresetportal_users_edit_aspx.__PageInspector_EndRenderTracingMethod IsNot Nothing Then
            admin_passwordresetportal_users_edit_aspx.__PageInspector_EndRenderTracingMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        ' The href is app-relative, so HtmlLink resolves the "~" against the application root when
        ' it renders.
        __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
        ' The cast to IAttributeAccessor lets arbitrary attributes be set. Both attributes are
        ' written out verbatim on the link tag.
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 343, 81, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As LiteralControl
        ' These script paths are plain literal text. Unlike the stylesheet's "~" href, they are
        ' sent exactly as written and are not rewritten, and the browser loads them in the order
        ' listed.
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.12.4.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8397.min.js""></script>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 424, 172, True})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlTitle
        ' The title is created with no text, so anything it shows must be set elsewhere, for
        ' example through the page's Title.
        Dim __ctrl As HtmlTitle = New HtmlTitle()
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 596, 15, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim __ctrl As Literal = New Literal()
        ' Storing the Literal in the page field lets code-behind set its text; whatever text it
        ' holds is emitted inside the head.
        Me.litHead = __ctrl
        __ctrl.ID = "litHead"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 613, 43, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As RadCodeBlock
        Dim __ctrl As RadCodeBlock = New RadCodeBlock()
        Me.RadCodeBlock1 = __ctrl
        __ctrl.ID = "RadCodeBlock1"
        ' A render delegate replaces child-control rendering. The block's output is produced
        ' entirely by __RenderRadCodeBlock1 at render time, not when the tree is built.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderRadCodeBlock1))
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 662, 1047, False})
        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes one script element in three pieces: 900 bytes of stored resource text, then
    ''' RadAjaxManager1's client ID, then a closing literal. The resource text must end inside an
    ''' open quoted string, because the closing literal starts with a quote and then calls
    ''' ajaxRequest() on the object found by that ID. RadAjaxManager1 must be assigned before this
    ''' runs, or reading ClientID fails.
    ''' </summary>
    Private Sub __RenderRadCodeBlock1(__w As HtmlTextWriter, parameterContainer As Global.System.Web.UI.Control)
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/passwordresetportal/users/edit.aspx", 718, 900, True})
        ' Copies 900 bytes starting at offset 0 of the page's string resource. The final True
        ' marks that slice as ASCII-only.
        Me.WriteUTF8ResourceString(__w, 0, 900, True)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/passwordresetportal/users/edit.aspx", 1618, 31, False})
        ' The ID is read at render time, so it reflects the manager's final position in the
        ' naming-container hierarchy.
        __w.Write(Me.RadAjaxManager1.ClientID)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
        Me.__PageInspector_BeginRenderTracing(New Object() {__w, "/Passwordstate8/admin/passwordresetportal/users/edit.aspx", 1649, 37, True})
        ' The doubled quote in the VB literal emits a single quote character, closing the string
        ' opened by the resource text before ".ajaxRequest();".
        __w.Write(""").ajaxRequest();" & vbCrLf & "    }" & vbCrLf & "</script>" & vbCrLf)
        Me.__PageInspector_EndRenderTracing(New Object() {__w})
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        ' The constructor argument sets the element's tag name to "head".
        Dim __ctrl As HtmlHead = New HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim link As HtmlLink = Me.__BuildControl__control3()
        Dim scripts As LiteralControl
        Dim title As HtmlTitle
        Dim headLiteral As Literal
        Dim codeBlock As RadCodeBlock
        ' AddParsedSubObject through IParserAccessor appends each child in call order, and that
        ' order becomes the render order inside the head: link, scripts, title, litHead, then the
        ' code block.
        Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        parser.AddParsedSubObject(link)
        scripts = Me.__BuildControl__control4()
        parser.AddParsedSubObject(scripts)
        title = Me.__BuildControl__control5()
        parser.AddParsedSubObject(title)
        headLiteral = Me.__BuildControllitHead()
        parser.AddParsedSubObject(headLiteral)
        codeBlock = Me.__BuildControlRadCodeBlock1()
        parser.AddParsedSubObject(codeBlock)
        ' Tracing for the head is recorded only after all its children are attached.
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 307, 1411, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As LiteralControl
        ' This literal closes the head's markup and opens the body, so it must come directly after
        ' Head1 in the page's top-level child order.
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1718, 14, True})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1764, 6, True})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As RadScriptManager
        Dim __ctrl As RadScriptManager = New RadScriptManager()
        Me.RadScriptManager1 = __ctrl
        __ctrl.ID = "RadScriptManager1"
        ' AsyncPostBackTimeout is in seconds, so an asynchronous postback may wait up to 3600
        ' seconds, one hour.
        __ctrl.AsyncPostBackTimeout = 3600
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1770, 119, False})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1889, 6, True})
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ' Control IDs here are plain strings. Renaming a control in the markup requires updating
        ' every matching string, or that control will not be refreshed.
        __ctrl.ControlID = "MainPanel"
        ' Inline render mode wraps the refreshed control in an inline element rather than a block
        ' element, so the surrounding layout does not change.
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(__ctrl As AjaxUpdatedControlsCollection)
        ' Each updated-control entry is a freshly built instance, and none is shared between
        ' collections.
        Dim updatedControl As AjaxUpdatedControl = Me.__BuildControl__control12()
        __ctrl.Add(updatedControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' This setting has the Ajax manager itself as the initiator, which matches the
        ' ajaxRequest() call emitted by the code block's script. Any such request refreshes
        ' MainPanel.
        __ctrl.AjaxControlID = "RadAjaxManager1"
        Me.__BuildControl__control11(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ' SecretKey comes first among the five controls refreshed by each of the three key-button
        ' settings.
        __ctrl.ControlID = "SecretKey"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ShowGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "GenerateGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ClearGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "RadBarcode1"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(__ctrl As AjaxUpdatedControlsCollection)
        ' The trigger button's own ID is also in this list (ShowGoogleKeyButton), so one round
        ' trip can update the key, all three key buttons and RadBarcode1 together.
        Dim secretKeyControl As AjaxUpdatedControl = Me.__BuildControl__control15()
        __ctrl.Add(secretKeyControl)
        Dim showKeyControl As AjaxUpdatedControl = Me.__BuildControl__control16()
        __ctrl.Add(showKeyControl)
        Dim generateKeyControl As AjaxUpdatedControl = Me.__BuildControl__control17()
        __ctrl.Add(generateKeyControl)
        Dim clearKeyControl As AjaxUpdatedControl = Me.__BuildControl__control18()
        __ctrl.Add(clearKeyControl)
        Dim barcodeControl As AjaxUpdatedControl = Me.__BuildControl__control19()
        __ctrl.Add(barcodeControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' With ShowGoogleKeyButton as the initiator, its postback refreshes the five controls
        ' added by __BuildControl__control14.
        __ctrl.AjaxControlID = "ShowGoogleKeyButton"
        Me.__BuildControl__control14(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "SecretKey"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ShowGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "GenerateGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ClearGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "RadBarcode1"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(__ctrl As AjaxUpdatedControlsCollection)
        ' This list repeats the same five IDs, in the same order, as the one built for
        ' ShowGoogleKeyButton. Adding or removing a key control means editing all three key lists
        ' alike.
        Dim secretKeyControl As AjaxUpdatedControl = Me.__BuildControl__control22()
        __ctrl.Add(secretKeyControl)
        Dim showKeyControl As AjaxUpdatedControl = Me.__BuildControl__control23()
        __ctrl.Add(showKeyControl)
        Dim generateKeyControl As AjaxUpdatedControl = Me.__BuildControl__control24()
        __ctrl.Add(generateKeyControl)
        Dim clearKeyControl As AjaxUpdatedControl = Me.__BuildControl__control25()
        __ctrl.Add(clearKeyControl)
        Dim barcodeControl As AjaxUpdatedControl = Me.__BuildControl__control26()
        __ctrl.Add(barcodeControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' With GenerateGoogleKeyButton as the initiator, a newly produced key and its barcode
        ' render in the same partial update.
        __ctrl.AjaxControlID = "GenerateGoogleKeyButton"
        Me.__BuildControl__control21(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "SecretKey"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ShowGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "GenerateGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ClearGoogleKeyButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "RadBarcode1"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control28(__ctrl As AjaxUpdatedControlsCollection)
        ' Third copy of the five-ID key list, built for the ClearGoogleKeyButton setting.
        Dim secretKeyControl As AjaxUpdatedControl = Me.__BuildControl__control29()
        __ctrl.Add(secretKeyControl)
        Dim showKeyControl As AjaxUpdatedControl = Me.__BuildControl__control30()
        __ctrl.Add(showKeyControl)
        Dim generateKeyControl As AjaxUpdatedControl = Me.__BuildControl__control31()
        __ctrl.Add(generateKeyControl)
        Dim clearKeyControl As AjaxUpdatedControl = Me.__BuildControl__control32()
        __ctrl.Add(clearKeyControl)
        Dim barcodeControl As AjaxUpdatedControl = Me.__BuildControl__control33()
        __ctrl.Add(barcodeControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' With ClearGoogleKeyButton as the initiator, the key field, the three key buttons and
        ' RadBarcode1 all refresh in one response.
        __ctrl.AjaxControlID = "ClearGoogleKeyButton"
        Me.__BuildControl__control28(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        ' This list covers the mobile PIN controls: the generate, email and clear buttons plus the
        ' MobileAccessPin field. It includes none of the key controls.
        __ctrl.ControlID = "GenerateMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "MobileAccessPin"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "EmailMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ClearMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control35(__ctrl As AjaxUpdatedControlsCollection)
        ' The four entries are added in the same order as in the list built for
        ' EmailMobilePinButton, and the two lists must be kept in step when either changes.
        Dim generatePinControl As AjaxUpdatedControl = Me.__BuildControl__control36()
        __ctrl.Add(generatePinControl)
        Dim pinControl As AjaxUpdatedControl = Me.__BuildControl__control37()
        __ctrl.Add(pinControl)
        Dim emailPinControl As AjaxUpdatedControl = Me.__BuildControl__control38()
        __ctrl.Add(emailPinControl)
        Dim clearPinControl As AjaxUpdatedControl = Me.__BuildControl__control39()
        __ctrl.Add(clearPinControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' With GenerateMobilePinButton as the initiator, the PIN field and all three PIN buttons
        ' refresh together.
        __ctrl.AjaxControlID = "GenerateMobilePinButton"
        Me.__BuildControl__control35(__ctrl.UpdatedControls)
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "GenerateMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "MobileAccessPin"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "EmailMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control45() As AjaxUpdatedControl
        Dim __ctrl As AjaxUpdatedControl = New AjaxUpdatedControl()
        __ctrl.ControlID = "ClearMobilePinButton"
        __ctrl.UpdatePanelRenderMode = UpdatePanelRenderMode.Inline
        Return __ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control41(__ctrl As AjaxUpdatedControlsCollection)
        ' Second copy of the four-ID PIN list, built for the EmailMobilePinButton setting.
        Dim generatePinControl As AjaxUpdatedControl = Me.__BuildControl__control42()
        __ctrl.Add(generatePinControl)
        Dim pinControl As AjaxUpdatedControl = Me.__BuildControl__control43()
        __ctrl.Add(pinControl)
        Dim emailPinControl As AjaxUpdatedControl = Me.__BuildControl__control44()
        __ctrl.Add(emailPinControl)
        Dim clearPinControl As AjaxUpdatedControl = Me.__BuildControl__control45()
        __ctrl.Add(clearPinControl)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As AjaxSetting
        Dim __ctrl As AjaxSetting = New AjaxSetting()
        ' With EmailMobilePinButton as the initiator, the PIN field and all three PIN buttons
        ' refresh in one partial update.
        __ctrl.AjaxControlID = "EmailMobilePinButton"
        Me.__BuildControl__control41(__ctrl.UpdatedControls)
        Return __ctrl
    End Function
End Class
End Namespace
