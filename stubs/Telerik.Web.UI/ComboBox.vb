' Stand-in for Telerik UI for ASP.NET AJAX's combo box: a plain <select name="UniqueID"> whose
' option values are the items' values; AutoPostBack posts back on change.
Namespace Telerik.Web.UI

    Public Enum RadComboBoxExpandDirection
        Up
        Down
    End Enum

    Public Class RadComboBoxItem
        Inherits Control

        Public Property Text As String = ""
        Public Property Value As String = ""
    End Class

    Public Class RadComboBoxItemCollection
        Inherits Collection(Of RadComboBoxItem)
    End Class

    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs

        Public Sub New(text As String, oldText As String, value As String, oldValue As String)
            Me.Text = text
            Me.OldText = oldText
            Me.Value = value
            Me.OldValue = oldValue
        End Sub

        Public ReadOnly Property Text As String
        Public ReadOnly Property OldText As String
        Public ReadOnly Property Value As String
        Public ReadOnly Property OldValue As String
    End Class

    ''' <summary>
    ''' Items and the selected index live in view state. While nothing is selected and EmptyMessage
    ''' is set, a first option with value "" shows the message.
    ''' </summary>
    Public Class RadComboBox
        Inherits RadDataBoundControl
        Implements IPostBackDataHandler

        Private _oldItem As RadComboBoxItem

        Public ReadOnly Property Items As New RadComboBoxItemCollection()
        Public Property DropDownWidth As Unit
        Public Property AutoPostBack As Boolean
        ''' <summary>
        ''' CausesValidation is only stored in this stub, so a change posted back through
        ''' AutoPostBack runs no validators; Telerik's combo box runs validation before it posts
        ''' back when this is True.
        ''' </summary>
        Public Property CausesValidation As Boolean
        Public Property EmptyMessage As String = ""
        ''' <summary>
        ''' ExpandDirection, EnableScreenBoundaryDetection, MaxHeight and DropDownWidth are only
        ''' stored in this stub and never affect rendering, unlike Telerik, which uses them to size
        ''' and place the drop-down list.
        ''' </summary>
        Public Property ExpandDirection As RadComboBoxExpandDirection
        Public Property EnableScreenBoundaryDetection As Boolean
        Public Property MaxHeight As Unit

        Public Event SelectedIndexChanged(sender As Object, e As RadComboBoxSelectedIndexChangedEventArgs)

        Public Property SelectedIndex As Integer
            Get
                Return If(ViewState("SelectedIndex"), -1)
            End Get
            Set(value As Integer)
                ViewState("SelectedIndex") = value
            End Set
        End Property

        Public ReadOnly Property SelectedItem As RadComboBoxItem
            Get
                Return If(SelectedIndex >= 0 AndAlso SelectedIndex < Items.Count, Items(SelectedIndex), Nothing)
            End Get
        End Property

        Public Property SelectedValue As String
            Get
                Return If(SelectedItem Is Nothing, "", SelectedItem.Value)
            End Get
            Set(value As String)
                SelectedIndex = IndexOfValue(value)
            End Set
        End Property

        Private Function IndexOfValue(value As String) As Integer
            For i As Integer = 0 To Items.Count - 1
                If Items(i).Value = value Then Return i
            Next
            Return -1
        End Function

        Public Sub SortItems()
            Dim selected As RadComboBoxItem = SelectedItem
            Dim sorted As List(Of RadComboBoxItem) = Items.OrderBy(Function(item) item.Text, StringComparer.CurrentCulture).ToList()
            Items.Clear()
            sorted.ForEach(AddressOf Items.Add)
            SelectedIndex = Items.IndexOf(selected)
        End Sub

        Protected Overrides Function SaveViewState() As Object
            Return New Pair(MyBase.SaveViewState(), Items.SelectMany(Function(item) {item.Text, item.Value}).ToArray())
        End Function

        Protected Overrides Sub LoadViewState(savedState As Object)
            Dim state As Pair = CType(savedState, Pair)
            MyBase.LoadViewState(state.First)
            Dim pairs As String() = CType(state.Second, String())
            Items.Clear()
            For i As Integer = 0 To pairs.Length - 1 Step 2
                Items.Add(New RadComboBoxItem() With {.Text = pairs(i), .Value = pairs(i + 1)})
            Next
        End Sub

        Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim posted As String = postCollection(postDataKey)
            If posted Is Nothing Then Return False
            Dim index As Integer = IndexOfValue(posted)
            If index = SelectedIndex Then Return False
            _oldItem = SelectedItem
            SelectedIndex = index
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            Dim item As RadComboBoxItem = If(SelectedItem, New RadComboBoxItem())
            Dim oldItem As RadComboBoxItem = If(_oldItem, New RadComboBoxItem())
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs(item.Text, oldItem.Text, item.Value, oldItem.Value))
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Select
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If AutoPostBack Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, Page.ClientScript.GetPostBackEventReference(Me, ""))
            MyBase.AddAttributesToRender(writer)
        End Sub

        ''' <summary>
        ''' Telerik renders an input box with a separate drop-down list rather than a native select,
        ''' and shows EmptyMessage as placeholder text in that input; this stub shows it as an extra
        ''' option instead.
        ''' </summary>
        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            If SelectedIndex < 0 AndAlso EmptyMessage <> "" Then WriteOption(writer, EmptyMessage, "", True)
            For i As Integer = 0 To Items.Count - 1
                WriteOption(writer, Items(i).Text, Items(i).Value, i = SelectedIndex)
            Next
        End Sub

        Private Shared Sub WriteOption(writer As HtmlTextWriter, text As String, value As String, selected As Boolean)
            writer.Write("<option value=""" & HttpUtility.HtmlAttributeEncode(value) & """" & If(selected, " selected=""selected""", "") & ">" & HttpUtility.HtmlEncode(text) & "</option>")
        End Sub
    End Class

End Namespace
