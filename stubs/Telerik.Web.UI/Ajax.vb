' Stand-in for Telerik UI for ASP.NET AJAX's AJAX controls (script manager, AJAX manager, AJAX panel,
' code block). Plain HTML, full postbacks: no partial updates.
Namespace Telerik.Web.UI

    Public Class RadScriptManager
        Inherits ScriptManager

        Public Sub New()
            ' Every postback is a full one, so the partial-rendering client is left out.
            EnablePartialRendering = False
        End Sub
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits Collection(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection()
    End Class

    Public Class AjaxSettingsCollection
        Inherits Collection(Of AjaxSetting)
    End Class

    Public Class AjaxRequestEventArgs
        Inherits EventArgs

        Public Sub New(argument As String)
            Me.Argument = argument
        End Sub

        Public ReadOnly Property Argument As String
    End Class

    ''' <summary>
    ''' Renders a startup script that defines $find(ClientID).ajaxRequest(arg) (a postback to this
    ''' control, raising AjaxRequest) and shows the texts given to Alert, in order.
    ''' </summary>
    Public Class RadAjaxManager
        Inherits WebControl
        Implements IPostBackEventHandler

        Private ReadOnly _alerts As New List(Of String)

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

        Public Event AjaxRequest(sender As Object, e As AjaxRequestEventArgs)

        Public Sub Alert(text As String)
            _alerts.Add("window.alert(" & JsString(text) & ");")
        End Sub

        Private Shared Function JsString(text As String) As String
            Return """" & If(text, "").Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n").Replace("</", "<\/") & """"
        End Function

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            RaiseEvent AjaxRequest(Me, New AjaxRequestEventArgs(eventArgument))
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            ' Makes the page emit __doPostBack.
            Page.ClientScript.GetPostBackEventReference(Me, "")
            Dim script As String = "(function(){var f=window.$find;window.$find=function(id){if(id==" & JsString(ClientID) &
                ")return{ajaxRequest:function(a){__doPostBack(" & JsString(UniqueID) & ",a||"""");}};return f?f.apply(this,arguments):null;};})();" &
                String.Concat(_alerts)
            ScriptManager.RegisterStartupScript(Me, GetType(RadAjaxManager), UniqueID, script, True)
        End Sub

        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class RadCodeBlock
        Inherits Control
    End Class

End Namespace
