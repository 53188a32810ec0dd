' Stand-in for Telerik UI for ASP.NET AJAX's tab strip and multi-page controls. Tabs are links
' that post back; the chosen tab shows the page view of the same index.
Namespace Telerik.Web.UI

    Public Class RadDataBoundControl
        Inherits WebControl

        Public Property Skin As String
    End Class

    Public Enum TabStripOrientation
        HorizontalTop
    End Enum

    Public Class RadTab
        Inherits Control

        Public Property Text As String
    End Class

    Public Class RadTabCollection
        Inherits Collection(Of RadTab)
    End Class

    ''' <summary>Tab i posts back with event target UniqueID and argument i.</summary>
    Public Class RadTabStrip
        Inherits RadDataBoundControl
        Implements IPostBackEventHandler

        Public ReadOnly Property Tabs As New RadTabCollection()
        Public Property Orientation As TabStripOrientation
        Public Property MultiPageID As String
        Public Property CausesValidation As Boolean

        Public Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), -1)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            SelectedIndex = CInt(eventArgument)
            Dim multiPage As RadMultiPage = TryCast(If(NamingContainer.FindControl(MultiPageID), Page.FindControl(MultiPageID)), RadMultiPage)
            If multiPage IsNot Nothing Then multiPage.SelectedIndex = SelectedIndex
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.RenderBeginTag(HtmlTextWriterTag.Ul)
            For i As Integer = 0 To Tabs.Count - 1
                writer.AddAttribute(HtmlTextWriterAttribute.Class, If(i = SelectedIndex, "rtsLI rtsSelected", "rtsLI"))
                writer.RenderBeginTag(HtmlTextWriterTag.Li)
                ' Every tab in this stub is a postback link; Telerik's tab strip switches its
                ' multi-page in the browser and posts back only when AutoPostBack is set.
                writer.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(Me, i.ToString()))
                writer.RenderBeginTag(HtmlTextWriterTag.A)
                writer.WriteEncodedText(Tabs(i).Text)
                writer.RenderEndTag()
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
        End Sub
    End Class

    ''' <summary>Renders all its page views; those not selected are hidden with display: none.</summary>
    Public Class RadMultiPage
        Inherits WebControl

        Public Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), -1)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property
    End Class

    Public Class RadPageView
        Inherits WebControl

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            MyBase.AddAttributesToRender(writer)
            Dim multiPage As RadMultiPage = TryCast(Parent, RadMultiPage)
            If multiPage IsNot Nothing AndAlso multiPage.Controls.OfType(Of RadPageView)().ToList().IndexOf(Me) <> multiPage.SelectedIndex Then
                writer.AddStyleAttribute(HtmlTextWriterStyle.Display, "none")
            End If
        End Sub
    End Class

End Namespace
