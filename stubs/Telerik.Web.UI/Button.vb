' Stand-in for Telerik UI for ASP.NET AJAX's button: an <input type="submit" name="UniqueID">
' whose form post raises Click.
Namespace Telerik.Web.UI

    Public Class RadButton
        Inherits WebControl
        Implements IPostBackEventHandler

        Public Event Click As EventHandler

        Public Property Text As String
            Get
                Return If(ViewState("Text"), "")
            End Get
            Set(value As String)
                ViewState("Text") = value
            End Set
        End Property

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            ' Click is raised without running the page's validators, which the library's button
            ' runs first while its CausesValidation is on.
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Input
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Type, "submit")
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, Text)
            MyBase.AddAttributesToRender(writer)
        End Sub
    End Class

End Namespace
