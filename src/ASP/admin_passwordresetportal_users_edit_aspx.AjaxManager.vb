Option Strict On
Option Explicit On


Namespace ASP
Partial Public Class admin_passwordresetportal_users_edit_aspx
    Inherits Global.admin_passwordresetportal_users_edit

    ''' <summary>
    ''' Configures the page's RadAjaxManager and builds the page's title markup. Each AjaxSetting
    ''' names one control that starts an AJAX request and lists the controls whose markup is sent
    ''' back and replaced afterwards, so a click refreshes only those controls. Every
    ''' AjaxUpdatedControl is a new instance with inline render mode. Small builders feed
    ''' list-filling subs, which setting builders call, and __BuildControl__control9 adds the
    ''' settings to the manager in a fixed order. The remaining builders produce the title area:
    ''' container divs, the Image2 icon, the instruction table, and the opening of the heading that
    ''' RadCodeBlock2 in the AccountDetails partial file completes with UserLabel.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control48() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "GenerateMobilePinButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' MobileAccessPin is refreshed in the same response as the three mobile PIN buttons, so the
    ''' displayed PIN and the buttons' state come from one round trip.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control49() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "MobileAccessPin"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for EmailMobilePinButton in the ClearMobilePinButton update list. The ID string must
    ''' match the button's ID exactly.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control50() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "EmailMobilePinButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' The initiating button is also in its own update list, so any server-side change to the
    ''' button itself is rendered back after the click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control51() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ClearMobilePinButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Fills the ClearMobilePinButton update list with four entries in build order. No OTP control
    ''' is in this list, so that AJAX response does not re-render the OTP section.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control47(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control48()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control49()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control50()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control51()
        __ctrl.Add(updatedControl4)
    End Sub

    ''' <summary>
    ''' Setting whose initiator is ClearMobilePinButton. AjaxControlID is matched by ID string, so
    ''' renaming the button without updating this value breaks the link without a compile error.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control46() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "ClearMobilePinButton"
        ' Fills the setting's own UpdatedControls collection in place through
        ' __BuildControl__control47.
        __BuildControl__control47(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' Entry for ShowOTPSecretButton in the update list of its own setting.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control54() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ShowOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for ClearOTPSecretButton in the ShowOTPSecretButton list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control55() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ClearOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for GenerateOTPSecretButton in the ShowOTPSecretButton list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control56() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "GenerateOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' OTPSecretKey is refreshed by all three OTP secret button settings, so each of those clicks
    ''' can change the displayed key without a full postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control57() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPSecretKey"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' OTPBarcode is refreshed alongside OTPSecretKey in each OTP secret setting, so the two are
    ''' always re-rendered in the same response.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control58() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPBarcode"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Lists the same five IDs in the same order as __BuildControl__control60 and
    ''' __BuildControl__control67, but with new objects for each list. Editing one list never
    ''' affects the others, so a control that must refresh on every OTP button has to be added to
    ''' all three.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control53(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control54()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control55()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control56()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control57()
        __ctrl.Add(updatedControl4)
        Dim updatedControl5 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control58()
        __ctrl.Add(updatedControl5)
    End Sub

    ''' <summary>
    ''' ShowOTPSecretButton setting. Together with the Generate and Clear settings, it forms a group
    ''' of three initiators that each refresh all three OTP buttons plus OTPSecretKey and
    ''' OTPBarcode.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control52() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "ShowOTPSecretButton"
        ' Fills this setting's UpdatedControls collection through __BuildControl__control53.
        __BuildControl__control53(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' First entry of the GenerateOTPSecretButton update list, matching the ShowOTPSecretButton
    ''' entry built earlier.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control61() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ShowOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for ClearOTPSecretButton, refreshed when GenerateOTPSecretButton posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control62() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ClearOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' The initiating GenerateOTPSecretButton appears in its own update list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control63() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "GenerateOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for OTPSecretKey in the Generate list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control64() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPSecretKey"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for OTPBarcode in the Generate list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control65() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPBarcode"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Fills the GenerateOTPSecretButton update list with five entries, in the same order as the
    ''' other two OTP lists.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control60(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control61()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control62()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control63()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control64()
        __ctrl.Add(updatedControl4)
        Dim updatedControl5 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control65()
        __ctrl.Add(updatedControl5)
    End Sub

    ''' <summary>
    ''' Setting whose initiator is GenerateOTPSecretButton, with the same five refreshed controls as
    ''' the Show and Clear settings.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control59() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "GenerateOTPSecretButton"
        __BuildControl__control60(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' First entry of the ClearOTPSecretButton update list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control68() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ShowOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' The initiating ClearOTPSecretButton appears in its own update list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control69() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "ClearOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for GenerateOTPSecretButton in the Clear list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control70() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "GenerateOTPSecretButton"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for OTPSecretKey in the Clear list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control71() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPSecretKey"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for OTPBarcode in the Clear list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control72() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPBarcode"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Fills the ClearOTPSecretButton update list, the third copy of the five-ID OTP list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control67(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control68()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control69()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control70()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control71()
        __ctrl.Add(updatedControl4)
        Dim updatedControl5 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control72()
        __ctrl.Add(updatedControl5)
    End Sub

    ''' <summary>
    ''' Setting whose initiator is ClearOTPSecretButton.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control66() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "ClearOTPSecretButton"
        __BuildControl__control67(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' OTPType is in its own update list, so the control's rendered state is refreshed together
    ''' with the parameter fields it drives.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control75() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "OTPType"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' TOTPTimeStep is refreshed when OTPType posts back.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control76() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "TOTPTimeStep"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' TOTPClockDrift is refreshed with the other TOTP field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control77() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "TOTPClockDrift"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' HOTPUserCounter is refreshed on the same OTPType request as the TOTP fields.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control78() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "HOTPUserCounter"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' HOTPOTPDigits is the last of the five OTPType update entries.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control79() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "HOTPOTPDigits"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Both the TOTP fields and the HOTP fields are refreshed on every OTPType request, so server
    ''' code handling that request can change either group and have it rendered back in one
    ''' response.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control74(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control75()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control76()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control77()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control78()
        __ctrl.Add(updatedControl4)
        Dim updatedControl5 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control79()
        __ctrl.Add(updatedControl5)
    End Sub

    ''' <summary>
    ''' Setting whose initiator is OTPType, covering the five OTP parameter controls built above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control73() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "OTPType"
        __BuildControl__control74(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' The initiating QueryEventLogsButton2 appears in its own update list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control82() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "QueryEventLogsButton2"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' loadingImage1 is refreshed together with the query results.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control83() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "loadingImage1"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' EventLogLabel is refreshed in the same response as the grid.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control84() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "EventLogLabel"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Radgrid2 is matched by this exact ID string, including its letter case.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control85() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "Radgrid2"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Refreshes the query button, loadingImage1, EventLogLabel and Radgrid2 as one set, so the
    ''' label and the grid always update from a single response.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control81(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control82()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control83()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control84()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control85()
        __ctrl.Add(updatedControl4)
    End Sub

    ''' <summary>
    ''' Setting whose initiator is QueryEventLogsButton2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control80() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "QueryEventLogsButton2"
        __BuildControl__control81(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' The QueryEventLogsButton setting's list also names QueryEventLogsButton2.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control88() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "QueryEventLogsButton2"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for loadingImage1 in the QueryEventLogsButton list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control89() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "loadingImage1"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for EventLogLabel in the QueryEventLogsButton list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control90() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "EventLogLabel"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Entry for Radgrid2 in the QueryEventLogsButton list.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control91() As Telerik.Web.UI.AjaxUpdatedControl
        Dim updatedControl As Telerik.Web.UI.AjaxUpdatedControl = New Telerik.Web.UI.AjaxUpdatedControl()
        updatedControl.ControlID = "Radgrid2"
        updatedControl.UpdatePanelRenderMode = System.Web.UI.UpdatePanelRenderMode.Inline
        Return updatedControl
    End Function

    ''' <summary>
    ''' Same four IDs as __BuildControl__control81, built as separate objects for the second
    ''' event-log setting.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control87(ByVal __ctrl As Telerik.Web.UI.AjaxUpdatedControlsCollection)
        Dim updatedControl1 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control88()
        __ctrl.Add(updatedControl1)
        Dim updatedControl2 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control89()
        __ctrl.Add(updatedControl2)
        Dim updatedControl3 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control90()
        __ctrl.Add(updatedControl3)
        Dim updatedControl4 As Telerik.Web.UI.AjaxUpdatedControl = __BuildControl__control91()
        __ctrl.Add(updatedControl4)
    End Sub

    ''' <summary>
    ''' The initiator is QueryEventLogsButton, but its update list names QueryEventLogsButton2 and
    ''' not QueryEventLogsButton itself. Both buttons therefore re-render the same four controls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control86() As Telerik.Web.UI.AjaxSetting
        Dim setting As Telerik.Web.UI.AjaxSetting = New Telerik.Web.UI.AjaxSetting()
        setting.AjaxControlID = "QueryEventLogsButton"
        __BuildControl__control87(setting.UpdatedControls)
        Return setting
    End Function

    ''' <summary>
    ''' Adds thirteen settings to the manager's live collection in build order. The last seven are
    ''' the mobile PIN, three OTP secret, OTPType and two event-log settings defined above.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Telerik.Web.UI.AjaxSettingsCollection)
        Dim setting1 As Telerik.Web.UI.AjaxSetting = __BuildControl__control10()
        __ctrl.Add(setting1)
        ' setting10 through setting13 are declared together here and assigned further down. They
        ' end up in the collection exactly as the inline-declared setting1 through setting9 do.
        Dim setting10, setting11, setting12, setting13 As Telerik.Web.UI.AjaxSetting
        Dim setting2 As Telerik.Web.UI.AjaxSetting = __BuildControl__control13()
        __ctrl.Add(setting2)
        Dim setting3 As Telerik.Web.UI.AjaxSetting = __BuildControl__control20()
        __ctrl.Add(setting3)
        Dim setting4 As Telerik.Web.UI.AjaxSetting = __BuildControl__control27()
        __ctrl.Add(setting4)
        Dim setting5 As Telerik.Web.UI.AjaxSetting = __BuildControl__control34()
        __ctrl.Add(setting5)
        Dim setting6 As Telerik.Web.UI.AjaxSetting = __BuildControl__control40()
        __ctrl.Add(setting6)
        Dim setting7 As Telerik.Web.UI.AjaxSetting = __BuildControl__control46()
        __ctrl.Add(setting7)
        Dim setting8 As Telerik.Web.UI.AjaxSetting = __BuildControl__control52()
        __ctrl.Add(setting8)
        Dim setting9 As Telerik.Web.UI.AjaxSetting = __BuildControl__control59()
        __ctrl.Add(setting9)
        setting10 = __BuildControl__control66()
        __ctrl.Add(setting10)
        setting11 = __BuildControl__control73()
        __ctrl.Add(setting11)
        setting12 = __BuildControl__control80()
        __ctrl.Add(setting12)
        setting13 = __BuildControl__control86()
        __ctrl.Add(setting13)
    End Sub

    ''' <summary>
    ''' Builds the page's single RadAjaxManager. Its settings are attached only after its ID and
    ''' attribute are set.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
        Dim manager As Telerik.Web.UI.RadAjaxManager = New Telerik.Web.UI.RadAjaxManager()
        ' Storing the manager in the RadAjaxManager1 field lets page code reach it once the tree
        ' is built.
        RadAjaxManager1 = manager
        ' The skin is applied before the ID, attribute and settings, so those explicit values are
        ' not replaced by stylesheet-skin values.
        manager.ApplyStyleSheetSkin(Me)
        manager.ID = "RadAjaxManager1"
        ' AsyncPostBackTimeout is passed as the string 3600 through
        ' IAttributeAccessor.SetAttribute rather than by assigning a typed property.
        DirectCast(manager, System.Web.UI.IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        ' Fills the manager's AjaxSettings collection in place through __BuildControl__control9.
        __BuildControl__control9(manager.AjaxSettings)
        ' inspectedPage is Me under another name. The array holds the manager, Nothing, two
        ' integers and False, the same five-slot layout every builder in this class passes to
        ' __PageInspector_SetTraceData.
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = manager
        traceData(1) = Nothing
        traceData(2) = 1895
        traceData(3) = 8436
        traceData(4) = False
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return manager
    End Function

    ''' <summary>
    ''' Opens the outerPageContainer div and leaves it open for later markup to close.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control92() As System.Web.UI.LiteralControl
        Dim literal As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = literal
        traceData(1) = Nothing
        traceData(2) = 10331
        traceData(3) = 74
        traceData(4) = True
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return literal
    End Function

    ''' <summary>
    ''' Opens innerPageContainer, paddingContainer and the title div, leaving all three open. Only
    ''' innerPageContainer carries an inline style, overflow: visible.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control93() As System.Web.UI.LiteralControl
        Dim literal As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = literal
        traceData(1) = Nothing
        traceData(2) = 10540
        traceData(3) = 189
        traceData(4) = True
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return literal
    End Function

    ''' <summary>
    ''' Icon rendered inside the title div that __BuildControl__control93 leaves open. The leading
    ''' tilde in ImageUrl is resolved against the application root when the page renders.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As System.Web.UI.WebControls.Image
        Dim image As System.Web.UI.WebControls.Image = New System.Web.UI.WebControls.Image()
        Image2 = image
        image.ApplyStyleSheetSkin(Me)
        image.ID = "Image2"
        image.ImageUrl = "~/images/black-user-accounts-16.png"
        ' Baseline alignment lines the icon up with the baseline of the title text that follows
        ' it.
        image.ImageAlign = System.Web.UI.WebControls.ImageAlign.Baseline
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = image
        traceData(1) = Nothing
        traceData(2) = 10729
        traceData(3) = 109
        traceData(4) = False
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return image
    End Function

    ''' <summary>
    ''' Closes the title div after the page title text and draws a 170-pixel divider line. It then
    ''' opens a table with an instruction row and a second row whose cell stays open for the content
    ''' that follows.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control94() As System.Web.UI.LiteralControl
        Dim literal As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl("&nbsp;Edit User Details</div> " & vbCrLf & "    <div class=""line"" style=""width: 170px;""></div>  " & vbCrLf & "        <table>" & vbCrLf & "             <tr>" & vbCrLf & "                <td>To modify the user's details, please make appropriate changes in each of the tabs below and click on the 'Save' button." & vbCrLf & "                    <br />" & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td>" & vbCrLf & vbCrLf & "                ")
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = literal
        traceData(1) = Nothing
        traceData(2) = 10838
        traceData(3) = 391
        traceData(4) = True
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return literal
    End Function

    ''' <summary>
    ''' Opens the h3 heading without closing it. RadCodeBlock2 adds this literal first and the
    ''' literal from __BuildControl__control96 last, so the two must stay inside that code block.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control95() As System.Web.UI.LiteralControl
        Dim literal As System.Web.UI.LiteralControl = New System.Web.UI.LiteralControl(vbCrLf & "                    <h3 class=""passwordList"" style=""padding-bottom: 5px;"">")
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = literal
        traceData(1) = Nothing
        traceData(2) = 11285
        traceData(3) = 76
        traceData(4) = True
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return literal
    End Function

    ''' <summary>
    ''' Label that RadCodeBlock2 places between the h3 tags. Code can set the heading text through
    ''' the UserLabel field.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUserLabel() As System.Web.UI.WebControls.Label
        Dim label As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        UserLabel = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "UserLabel"
        label.Text = ""
        Dim inspectedPage As admin_passwordresetportal_users_edit_aspx = Me
        Dim traceData As Object() = New Object(4) {}
        traceData(0) = label
        traceData(1) = Nothing
        traceData(2) = 11361
        traceData(3) = 61
        traceData(4) = False
        inspectedPage.__PageInspector_SetTraceData(traceData)
        Return label
    End Function
End Class
End Namespace
