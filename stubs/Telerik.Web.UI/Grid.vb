' Stand-in for Telerik UI for ASP.NET AJAX's grid: a plain <table> with sortable headers, a filter
' row, the rows of the current page and a next/prev pager, each command a full postback.
Namespace Telerik.Web.UI

    ''' <summary>
    ''' This stub has only NoFilter and Contains, and BindRows filters by Contains alone; Telerik's
    ''' GridKnownFunction has many more functions, such as StartsWith and EqualTo.
    ''' </summary>
    Public Enum GridKnownFunction
        NoFilter
        Contains
    End Enum

    ''' <summary>
    ''' NextPrev is the only mode here, and RenderContents ignores PagerStyle and always draws
    ''' prev/next links; Telerik also offers numeric, advanced and slider pagers.
    ''' </summary>
    Public Enum GridPagerMode
        NextPrev
    End Enum

    Public Class GridPagerStyle
        Public Property Mode As GridPagerMode
    End Class

    Public MustInherit Class GridColumn
        Public Property UniqueName As String = ""
        Public Property HeaderText As String = ""
        Public Property SortExpression As String = ""
        Public Property DataField As String = ""
        Public Property DataType As Type
        Public Property AutoPostBackOnFilter As Boolean
        Public Property CurrentFilterFunction As GridKnownFunction
        Public ReadOnly Property ItemStyle As New TableItemStyle()
        Public ReadOnly Property HeaderStyle As New TableItemStyle()

        ''' <summary>Fills the cell of one row; the row's data item is item.DataItem.</summary>
        Friend MustOverride Sub FillCell(cell As TableCell, item As GridItem)
    End Class

    Public Class GridBoundColumn
        Inherits GridColumn

        Public Property DataFormatString As String = ""

        Friend Overrides Sub FillCell(cell As TableCell, item As GridItem)
            Dim value As Object = DataBinder.Eval(item.DataItem, DataField)
            If DataType IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not DataType.IsInstanceOfType(value) Then
                value = Convert.ChangeType(value, DataType, Globalization.CultureInfo.InvariantCulture)
            End If
            ' This stub always HTML-encodes the text; a Telerik bound column encodes only when its
            ' HtmlEncode property is set, which is off by default.
            cell.Text = HttpUtility.HtmlEncode(If(DataFormatString = "", Convert.ToString(value), String.Format(DataFormatString, value)))
        End Sub
    End Class

    Public Class GridDateTimeColumn
        Inherits GridBoundColumn
    End Class

    Public Class GridTemplateColumn
        Inherits GridColumn

        Public Property ItemTemplate As ITemplate

        Friend Overrides Sub FillCell(cell As TableCell, item As GridItem)
            If ItemTemplate IsNot Nothing Then ItemTemplate.InstantiateIn(cell)
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)

        Public Function FindByUniqueName(uniqueName As String) As GridColumn
            Return Me.FirstOrDefault(Function(column) column.UniqueName = uniqueName)
        End Function
    End Class

    Public Class GridTableView
        Public Property DataKeyNames As String()
        Public Property ClientDataKeyNames As String()
        Public Property AllowFilteringByColumn As Boolean
        Public ReadOnly Property PagerStyle As New GridPagerStyle()
        Public ReadOnly Property Columns As New GridColumnCollection()
    End Class

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean = True
    End Class

    Public Class GridSelecting
        Public Property AllowRowSelect As Boolean
    End Class

    Public Class GridResizing
        Public Property AllowResizeToFit As Boolean
        Public Property AllowColumnResize As Boolean
        Public Property AllowRowResize As Boolean
        Public Property ResizeGridOnColumnResize As Boolean
        Public Property ClipCellContentOnResize As Boolean
        Public Property EnableRealTimeResize As Boolean
    End Class

    Public Class GridClientSettings
        Public Enum GridColumnsReorderMethod
            Swap
            Reorder
        End Enum

        Public Property AllowColumnsReorder As Boolean
        Public Property ReorderColumnsOnClient As Boolean
        Public Property ColumnsReorderMethod As GridColumnsReorderMethod
        Public Property EnableRowHoverStyle As Boolean
        Public ReadOnly Property Selecting As New GridSelecting()
        Public ReadOnly Property Resizing As New GridResizing()
    End Class

    ''' <summary>One data row: the binding container of its template cells, carrying the row.</summary>
    Public Class GridItem
        Inherits TableRow
        Implements INamingContainer, IDataItemContainer

        Public Sub New(dataItem As Object, itemIndex As Integer)
            Me.DataItem = dataItem
            Me.ItemIndex = itemIndex
        End Sub

        Public ReadOnly Property DataItem As Object Implements IDataItemContainer.DataItem
        Public ReadOnly Property ItemIndex As Integer

        Private ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex
            Get
                Return ItemIndex
            End Get
        End Property

        Private ReadOnly Property DisplayIndex As Integer Implements IDataItemContainer.DisplayIndex
            Get
                Return ItemIndex
            End Get
        End Property
    End Class

    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>
    ''' Binds on PreRender (or Rebind) after raising NeedDataSource. Postbacks have event target
    ''' UniqueID and argument "Page$Next", "Page$Prev", "Sort$column" or "Filter$column" (the
    ''' filter text posted as UniqueID$Filter$column). Page, sort and filters live in view state.
    ''' </summary>
    Public Class RadGrid
        Inherits RadDataBoundControl
        Implements INamingContainer, IPostBackEventHandler

        Private _bound As Boolean
        Private _itemCount As Integer

        Public Property AllowPaging As Boolean
        Public Property AllowSorting As Boolean
        ''' <summary>
        ''' This stub never reads AutoGenerateColumns, so only declared columns render; in Telerik
        ''' it defaults to True and adds a column for each data field.
        ''' </summary>
        Public Property AutoGenerateColumns As Boolean
        Public Property PageSize As Integer = 10
        ''' <summary>
        ''' EnableLinqExpressions, ShowStatusBar, ClientSettings and the table view's data key names
        ''' are only stored in this stub, while Telerik acts on them.
        ''' </summary>
        Public Property EnableLinqExpressions As Boolean
        Public Property ShowStatusBar As Boolean
        ''' <summary>
        ''' BindRows accepts only a DataView or a DataTable here, and any other object fails the
        ''' cast; Telerik binds any enumerable source.
        ''' </summary>
        Public Property DataSource As Object
        Public ReadOnly Property MasterTableView As New GridTableView()
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings()
        Public ReadOnly Property ClientSettings As New GridClientSettings()

        Public Event NeedDataSource(sender As Object, e As GridNeedDataSourceEventArgs)

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return MasterTableView.Columns
            End Get
        End Property

        Private Property CurrentPageIndex As Integer
            Get
                Return If(ViewState("PageIndex"), 0)
            End Get
            Set(value As Integer)
                ViewState("PageIndex") = value
            End Set
        End Property

        Private Property SortColumn As String
            Get
                Return If(ViewState("SortColumn"), "")
            End Get
            Set(value As String)
                ViewState("SortColumn") = value
            End Set
        End Property

        Private Property SortDescending As Boolean
            Get
                Return If(ViewState("SortDescending"), False)
            End Get
            Set(value As Boolean)
                ViewState("SortDescending") = value
            End Set
        End Property

        Private Function FilterValue(column As GridColumn) As String
            Return If(ViewState("Filter$" & column.UniqueName), "")
        End Function

        Public Sub Rebind()
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())
            BindRows()
        End Sub

        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Dim parts As String() = eventArgument.Split("$"c)
            Select Case parts(0)
                Case "Page"
                    CurrentPageIndex = Math.Max(0, CurrentPageIndex + If(parts(1) = "Next", 1, -1))
                Case "Sort"
                    ' Sorting in this stub only toggles between ascending and descending; with
                    ' Telerik's default natural sort, a third click on the same column removes the
                    ' sort.
                    SortDescending = (SortColumn = parts(1) AndAlso Not SortDescending)
                    SortColumn = parts(1)
                Case "Filter"
                    ViewState("Filter$" & parts(1)) = If(Page.Request.Form(UniqueID & "$Filter$" & parts(1)), "")
                    CurrentPageIndex = 0
            End Select
            _bound = False
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If Not _bound Then Rebind()
        End Sub

        ''' <summary>Sorts and filters DataSource, then builds one GridItem per row of the current page.</summary>
        Private Sub BindRows()
            _bound = True
            Controls.Clear()
            Dim view As DataView = If(TryCast(DataSource, DataView), New DataView(CType(DataSource, DataTable)))
            Dim sortBy As GridColumn = Columns.FindByUniqueName(SortColumn)
            view.Sort = If(sortBy Is Nothing, "", "[" & sortBy.SortExpression & "]" & If(SortDescending, " DESC", " ASC"))
            Dim comparison As StringComparison = If(GroupingSettings.CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim rows As List(Of DataRowView) = view.Cast(Of DataRowView)().Where(
                Function(row) Columns.All(Function(column) column.CurrentFilterFunction <> GridKnownFunction.Contains OrElse
                    Convert.ToString(row(column.DataField)).IndexOf(FilterValue(column), comparison) >= 0)).ToList()
            _itemCount = rows.Count
            Dim size As Integer = If(AllowPaging, PageSize, Math.Max(1, rows.Count))
            CurrentPageIndex = Math.Min(CurrentPageIndex, Math.Max(0, (rows.Count - 1) \ size))
            Dim index As Integer = 0
            For Each row As DataRowView In rows.Skip(CurrentPageIndex * size).Take(size)
                Dim item As New GridItem(row, index) With {.EnableViewState = False}
                Controls.Add(item)
                For Each column As GridColumn In Columns
                    Dim cell As New TableCell()
                    cell.ApplyStyle(column.ItemStyle)
                    item.Cells.Add(cell)
                    column.FillCell(cell, item)
                Next
                item.DataBind()
                index += 1
            Next
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Table
            End Get
        End Property

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.RenderBeginTag(HtmlTextWriterTag.Thead)
            writer.RenderBeginTag(HtmlTextWriterTag.Tr)
            For Each column As GridColumn In Columns
                column.HeaderStyle.AddAttributesToRender(writer)
                writer.RenderBeginTag(HtmlTextWriterTag.Th)
                If AllowSorting AndAlso column.SortExpression <> "" Then
                    WriteLink(writer, "Sort$" & column.UniqueName, column.HeaderText)
                    If SortColumn = column.UniqueName Then writer.Write(If(SortDescending, " &#9660;", " &#9650;"))
                Else
                    writer.WriteEncodedText(column.HeaderText)
                End If
                writer.RenderEndTag()
            Next
            writer.RenderEndTag()
            If MasterTableView.AllowFilteringByColumn Then
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rgFilterRow")
                writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                For Each column As GridColumn In Columns
                    writer.RenderBeginTag(HtmlTextWriterTag.Td)
                    If column.CurrentFilterFunction <> GridKnownFunction.NoFilter Then
                        Dim postBack As String = Page.ClientScript.GetPostBackEventReference(Me, "Filter$" & column.UniqueName)
                        writer.AddAttribute(HtmlTextWriterAttribute.Type, "text")
                        writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID & "$Filter$" & column.UniqueName)
                        writer.AddAttribute(HtmlTextWriterAttribute.Value, FilterValue(column))
                        If column.AutoPostBackOnFilter Then
                            writer.AddAttribute(HtmlTextWriterAttribute.Onchange, postBack)
                            writer.AddAttribute("onkeydown", "if(event.keyCode==13){" & postBack & ";return false;}")
                        End If
                        writer.RenderBeginTag(HtmlTextWriterTag.Input)
                        writer.RenderEndTag()
                    End If
                    writer.RenderEndTag()
                Next
                writer.RenderEndTag()
            End If
            writer.RenderEndTag()
            writer.RenderBeginTag(HtmlTextWriterTag.Tbody)
            RenderChildren(writer)
            writer.RenderEndTag()
            If AllowPaging Then
                Dim pageCount As Integer = Math.Max(1, CInt(Math.Ceiling(_itemCount / PageSize)))
                writer.RenderBeginTag(HtmlTextWriterTag.Tfoot)
                writer.AddAttribute(HtmlTextWriterAttribute.Class, "rgPager")
                writer.RenderBeginTag(HtmlTextWriterTag.Tr)
                writer.AddAttribute(HtmlTextWriterAttribute.Colspan, Columns.Count.ToString())
                writer.RenderBeginTag(HtmlTextWriterTag.Td)
                If CurrentPageIndex > 0 Then WriteLink(writer, "Page$Prev", "< Prev")
                writer.Write(String.Format(" Page {0} of {1}, {2} items ", CurrentPageIndex + 1, pageCount, _itemCount))
                If CurrentPageIndex < pageCount - 1 Then WriteLink(writer, "Page$Next", "Next >")
                writer.RenderEndTag()
                writer.RenderEndTag()
                writer.RenderEndTag()
            End If
        End Sub

        Private Sub WriteLink(writer As HtmlTextWriter, argument As String, text As String)
            writer.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(Me, argument))
            writer.RenderBeginTag(HtmlTextWriterTag.A)
            writer.WriteEncodedText(text)
            writer.RenderEndTag()
        End Sub
    End Class

End Namespace
