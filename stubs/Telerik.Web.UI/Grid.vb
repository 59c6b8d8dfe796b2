' Stand-in for the Telerik.Web.UI control suite, which no package registry serves: the grid types that the
' User Account Policies page uses, written from the page's calls. The grid binds its rows again on every
' request (NeedDataSource), so that events from controls inside them reach their handlers; paging,
' expanding a row and dropping one row on another post back to the grid. No sorting or filtering UI.
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI
    Public Enum GridItemType
        Header
        Item
        NestedView
        Pager
    End Enum

    Public Enum GridPagerMode
        NextPrevNumericAndAdvanced
    End Enum

    Public Enum GridChildLoadMode
        ServerOnDemand
    End Enum

    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    Public Class GridItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As GridItem

        Public Sub New(item As GridItem)
            Me.Item = item
        End Sub
    End Class

    Public Class GridCommandEventArgs
        Inherits CommandEventArgs
        Public ReadOnly Property Item As GridItem
        Public ReadOnly Property CommandSource As Object

        Public Sub New(item As GridItem, commandSource As Object, e As CommandEventArgs)
            MyBase.New(e)
            Me.Item = item
            Me.CommandSource = commandSource
        End Sub
    End Class

    Public Class GridDragDropEventArgs
        Inherits EventArgs
        ''' <summary>
        ''' Always holds exactly one row here; Telerik can drag several selected rows at once.
        ''' </summary>
        Public ReadOnly Property DraggedItems As New List(Of GridDataItem)
        Public ReadOnly Property DestDataItem As GridDataItem
        ''' <summary>
        ''' Always empty in this stub. DestDataItem is always a row here, because only a drop on a
        ''' row posts back. In Telerik, a drop outside the grid's rows reports the target element
        ''' instead.
        ''' </summary>
        Public ReadOnly Property HtmlElement As String = ""

        Public Sub New(draggedItem As GridDataItem, destDataItem As GridDataItem)
            DraggedItems.Add(draggedItem)
            Me.DestDataItem = destDataItem
        End Sub
    End Class

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean
    End Class

    Public Class GridSelecting
        Public Property AllowRowSelect As Boolean
        Public Property EnableDragToSelectRows As Boolean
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
        ''' <summary>
        ''' Of the client settings, only AllowRowsDragDrop is read, in GridTableView.Bind. Hover
        ''' style, row selection and resizing have no effect here, unlike Telerik.
        ''' </summary>
        Public Property EnableRowHoverStyle As Boolean
        Public Property AllowRowsDragDrop As Boolean
        Public ReadOnly Property Selecting As New GridSelecting
        Public ReadOnly Property Resizing As New GridResizing
    End Class

    Public Class GridFilterMenu
        Public Property Skin As String
        Public Property EnableTheming As Boolean
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
    End Class

    Public Class GridPagerStyle
        ''' <summary>
        ''' Stored but unused. The pager here is only numbered page links, without the next,
        ''' previous and page size controls that Telerik draws for this mode.
        ''' </summary>
        Public Property Mode As GridPagerMode
    End Class

    Public Class GridRelationFields
        Public Property DetailKeyField As String
        Public Property MasterKeyField As String
    End Class

    Public Class GridTableViewRelation
        Inherits List(Of GridRelationFields)
    End Class

    Public Class GridNestedViewSettings
        Public Property DataSourceID As String
        Public ReadOnly Property ParentTableRelation As New GridTableViewRelation
    End Class

    Public MustInherit Class GridColumn
        Public Property HeaderText As String
        Public Property UniqueName As String = ""
        Public Property DataField As String
        Public Property SortExpression As String
        Public Property DataType As Type
        Public Property Visible As Boolean = True
        Public Property AllowFiltering As Boolean = True
        Public Property Reorderable As Boolean = True
        Public Property FilterControlWidth As Unit
        Public ReadOnly Property HeaderStyle As New TableItemStyle
        Public ReadOnly Property ItemStyle As New TableItemStyle

        Friend MustOverride Sub InitializeCell(cell As TableCell)
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridColumn)
    End Class

    Public Class GridTemplateColumn
        Inherits GridColumn
        Public Property ItemTemplate As ITemplate

        Friend Overrides Sub InitializeCell(cell As TableCell)
            ItemTemplate.InstantiateIn(cell)
        End Sub
    End Class

    ''' <summary>The handle by which a row is dragged.</summary>
    Public Class GridDragDropColumn
        Inherits GridColumn

        Friend Overrides Sub InitializeCell(cell As TableCell)
            cell.Text = "<span class=""rgDrag"" title=""Drag to reorder"">&#8597;</span>"
        End Sub
    End Class

    ''' <summary>A row of the grid, and the binding container of the controls in its cells.</summary>
    Public Class GridItem
        Inherits TableRow
        Implements INamingContainer, IDataItemContainer

        Public ReadOnly Property OwnerTableView As GridTableView
        Public ReadOnly Property ItemIndex As Integer
        Public ReadOnly Property ItemType As GridItemType
        Public Property DataItem As Object

        Public Sub New(ownerTableView As GridTableView, itemIndex As Integer, itemType As GridItemType)
            Me.OwnerTableView = ownerTableView
            Me.ItemIndex = itemIndex
            Me.ItemType = itemType
        End Sub

        Public ReadOnly Property OwnerGridID As String
            Get
                Return OwnerTableView.OwnerGrid.ClientID
            End Get
        End Property

        Private ReadOnly Property ContainerDataItem As Object Implements IDataItemContainer.DataItem
            Get
                Return DataItem
            End Get
        End Property

        Private ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex, IDataItemContainer.DisplayIndex
            Get
                Return ItemIndex
            End Get
        End Property
    End Class

    Public Class GridEditableItem
        Inherits GridItem

        Public Sub New(ownerTableView As GridTableView, itemIndex As Integer)
            MyBase.New(ownerTableView, itemIndex, GridItemType.Item)
        End Sub

        Public Function GetDataKeyValue(keyName As String) As Object
            Return OwnerTableView.DataKeyValues(ItemIndex)(keyName)
        End Function
    End Class

    Public Class GridDataItem
        Inherits GridEditableItem
        Private ReadOnly cellsByColumn As New Dictionary(Of String, TableCell)

        Public Sub New(ownerTableView As GridTableView, itemIndex As Integer)
            MyBase.New(ownerTableView, itemIndex)
        End Sub

        Default Public ReadOnly Property Item(columnUniqueName As String) As TableCell
            Get
                Return cellsByColumn(columnUniqueName)
            End Get
        End Property

        Friend Function AddCell(columnUniqueName As String) As TableCell
            Dim cell As New TableCell()
            Cells.Add(cell)
            cellsByColumn(columnUniqueName) = cell
            Return cell
        End Function
    End Class

    ''' <summary>The row under a data row that holds the NestedViewTemplate; its data item is the first
    ''' record that the nested view's data source selects for the parent row.</summary>
    Public Class GridNestedViewItem
        Inherits GridItem
        Public ReadOnly Property ParentItem As GridDataItem

        Public Sub New(parentItem As GridDataItem)
            MyBase.New(parentItem.OwnerTableView, parentItem.ItemIndex, GridItemType.NestedView)
            Me.ParentItem = parentItem
        End Sub

        ''' <summary>Sets the data source's parameters to the parent row's keys; returns the first record.</summary>
        Friend Function SelectNestedData() As Object
            Dim settings = OwnerTableView.NestedViewSettings
            Dim source As SqlDataSource = OwnerTableView.OwnerGrid.NamingContainer.FindControl(settings.DataSourceID)
            For Each relation In settings.ParentTableRelation
                source.SelectParameters(relation.DetailKeyField).DefaultValue = Convert.ToString(DataBinder.Eval(ParentItem.DataItem, relation.MasterKeyField))
            Next
            Dim first As Object = Nothing
            CType(source, IDataSource).GetView("").Select(DataSourceSelectArguments.Empty, Sub(data) first = data?.Cast(Of Object)().FirstOrDefault())
            Return first
        End Function

        ' Once pre-rendered, controls bound to the shared data source bind again whenever its parameters
        ' change: give them this row's keys just before it renders.
        Protected Overrides Sub Render(writer As HtmlTextWriter)
            SelectNestedData()
            MyBase.Render(writer)
        End Sub
    End Class

    Public Class GridTableView
        Inherits Table
        Implements INamingContainer

        Private ReadOnly items As New List(Of GridItem)
        Public ReadOnly Property OwnerGrid As RadGrid
        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property PagerStyle As New GridPagerStyle
        Public ReadOnly Property NestedViewSettings As New GridNestedViewSettings
        Public Property NestedViewTemplate As ITemplate
        ''' <summary>
        ''' Ignored in this stub. Every row's nested view is bound on each request and collapsed
        ''' ones are hidden, whereas Telerik's ServerOnDemand binds a nested view only when its row
        ''' is expanded.
        ''' </summary>
        Public Property HierarchyLoadMode As GridChildLoadMode
        Public Property DataKeyNames As String() = {}
        Public Property ClientDataKeyNames As String()
        Public Property DataKeyValues As New DataKeyArray(New ArrayList())

        Public Sub New(ownerGrid As RadGrid)
            Me.OwnerGrid = ownerGrid
        End Sub

        Public Function GetItems(itemType As GridItemType) As GridItem()
            Return items.Where(Function(item) item.ItemType = itemType).ToArray()
        End Function

        Private Function AddItem(Of T As GridItem)(item As T, id As String) As T
            item.ID = id
            Controls.Add(item)
            items.Add(item)
            Return item
        End Function

        ''' <summary>Makes the header, a row for each data item (with its nested view) and the pager.</summary>
        Friend Sub Bind(rows As IList(Of Object), pageCount As Integer)
            Controls.Clear()
            items.Clear()
            Dim keys As New ArrayList()
            DataKeyValues = New DataKeyArray(keys)
            Dim shown = Columns.Where(Function(column) column.Visible).ToList()
            Dim nested = NestedViewTemplate IsNot Nothing
            Dim postBack = Page.ClientScript.GetPostBackEventReference(OwnerGrid, "")

            Dim header = AddItem(New GridItem(Me, -1, GridItemType.Header), "h")
            If nested Then header.Cells.Add(New TableHeaderCell())
            For Each column In shown
                Dim cell As New TableHeaderCell With {.Text = column.HeaderText}
                cell.ApplyStyle(column.HeaderStyle)
                header.Cells.Add(cell)
            Next

            For index = 0 To rows.Count - 1
                Dim item = AddItem(New GridDataItem(Me, index) With {.DataItem = rows(index)}, "i" & index)
                If nested Then
                    Dim expanded = OwnerGrid.IsExpanded(index)
                    item.AddCell("ExpandColumn").Controls.Add(New HyperLink With {.CssClass = "rgExpand", .Text = If(expanded, "-", "+"),
                        .NavigateUrl = Page.ClientScript.GetPostBackClientHyperlink(OwnerGrid, "Expand:" & index)})
                End If
                For Each column In shown
                    Dim cell = item.AddCell(column.UniqueName)
                    cell.ApplyStyle(column.ItemStyle)
                    column.InitializeCell(cell)
                Next
                If OwnerGrid.ClientSettings.AllowRowsDragDrop Then
                    item.Attributes("draggable") = "true"
                    item.Attributes("ondragstart") = "event.dataTransfer.setData('griditem','" & index & "')"
                    item.Attributes("ondragover") = "event.preventDefault()"
                    item.Attributes("ondrop") = "event.preventDefault();var i=event.dataTransfer.getData('griditem');if(i)" & postBack.Replace("''", "'Drop:'+i+':" & index & "'")
                End If
                Dim keyValues As New OrderedDictionary()
                For Each name In DataKeyNames
                    keyValues(name) = DataBinder.GetPropertyValue(rows(index), name)
                Next
                keys.Add(New DataKey(keyValues))
                item.DataBind()
                OwnerGrid.OnItemDataBound(New GridItemEventArgs(item))

                If nested Then
                    Dim child = AddItem(New GridNestedViewItem(item), "n" & index)
                    Dim cell As New TableCell With {.ColumnSpan = shown.Count + 1}
                    child.Cells.Add(cell)
                    NestedViewTemplate.InstantiateIn(cell)
                    child.DataItem = child.SelectNestedData()
                    child.DataBind()
                    child.Visible = OwnerGrid.IsExpanded(index)
                End If
            Next

            If pageCount > 1 Then
                Dim cell As New TableCell With {.ColumnSpan = shown.Count + If(nested, 1, 0), .CssClass = "rgPager"}
                AddItem(New GridItem(Me, -1, GridItemType.Pager), "p").Cells.Add(cell)
                For pageIndex = 0 To pageCount - 1
                    cell.Controls.Add(New LiteralControl(If(pageIndex = OwnerGrid.CurrentPageIndex, "<span class=""rgCurrentPage"">" & (pageIndex + 1) & "</span> ",
                        "<a href=""" & Page.ClientScript.GetPostBackClientHyperlink(OwnerGrid, "Page:" & pageIndex) & """>" & (pageIndex + 1) & "</a> ")))
                Next
            End If
        End Sub
    End Class

    Public Class RadGrid
        Inherits WebControl
        Implements INamingContainer, IPostBackEventHandler

        Public Event NeedDataSource(sender As Object, e As GridNeedDataSourceEventArgs)
        Public Event ItemDataBound(sender As Object, e As GridItemEventArgs)
        Public Event ItemCommand(sender As Object, e As GridCommandEventArgs)
        Public Event RowDrop(sender As Object, e As GridDragDropEventArgs)

        Public ReadOnly Property MasterTableView As GridTableView
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings
        Public ReadOnly Property ClientSettings As New GridClientSettings
        Public ReadOnly Property FilterMenu As New GridFilterMenu
        Public Property DataSource As Object
        Public Property Skin As String
        ''' <summary>
        ''' AllowSorting, AllowFilteringByColumn, ShowStatusBar, EnableLinqExpressions and
        ''' AutoGenerateColumns are kept but never read. With no declared columns nothing is
        ''' generated, unlike Telerik, where AutoGenerateColumns adds a column for each data field.
        ''' </summary>
        Public Property AllowSorting As Boolean
        Public Property AllowFilteringByColumn As Boolean
        Public Property AutoGenerateColumns As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property EnableLinqExpressions As Boolean

        Public Sub New()
            ' The rows are bound again on each request, so they keep no view state of their own.
            MasterTableView = New GridTableView(Me) With {.ID = "ctl00", .EnableViewState = False, .Width = Unit.Percentage(100)}
        End Sub

        Public Property AllowPaging As Boolean
            Get
                Return If(ViewState("AllowPaging"), False)
            End Get
            Set(value As Boolean)
                ViewState("AllowPaging") = value
            End Set
        End Property

        Public Property PageSize As Integer
            Get
                Return If(ViewState("PageSize"), 10)
            End Get
            Set(value As Integer)
                ViewState("PageSize") = value
            End Set
        End Property

        Public Property CurrentPageIndex As Integer
            Get
                Return If(ViewState("CurrentPageIndex"), 0)
            End Get
            Set(value As Integer)
                ViewState("CurrentPageIndex") = value
            End Set
        End Property

        ''' <summary>Item indexes of the expanded rows, as ",1,3,".</summary>
        Private Property Expanded As String
            Get
                Return If(ViewState("Expanded"), ",")
            End Get
            Set(value As String)
                ViewState("Expanded") = value
            End Set
        End Property

        Friend Function IsExpanded(itemIndex As Integer) As Boolean
            Return Expanded.Contains("," & itemIndex & ",")
        End Function

        ''' <summary>
        ''' Only marks the children for rebuilding. NeedDataSource runs the next time
        ''' EnsureChildControls is called, at the latest before pre-render, whereas Telerik's Rebind
        ''' binds at once.
        ''' </summary>
        Public Sub Rebind()
            ChildControlsCreated = False
        End Sub

        Friend Sub OnItemDataBound(e As GridItemEventArgs)
            RaiseEvent ItemDataBound(Me, e)
        End Sub

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub CreateChildControls()
            Controls.Clear()
            Controls.Add(MasterTableView)
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())
            Dim source = If(TryCast(DataSource, IListSource)?.GetList(), DataSource)
            Dim rows = If(TryCast(source, IEnumerable), New Object() {}).Cast(Of Object)().ToList()
            Dim pageCount = 1
            If AllowPaging Then
                pageCount = (rows.Count - 1) \ PageSize + 1
                CurrentPageIndex = Math.Max(0, Math.Min(CurrentPageIndex, pageCount - 1))
                rows = rows.Skip(CurrentPageIndex * PageSize).Take(PageSize).ToList()
            End If
            MasterTableView.Bind(rows, pageCount)
        End Sub

        ' A command from a control inside a row reaches ItemCommand.
        Protected Overrides Function OnBubbleEvent(source As Object, args As EventArgs) As Boolean
            Dim command = TryCast(args, CommandEventArgs)
            If command Is Nothing Then Return False
            Dim item = TryCast(source, Control)
            Do Until item Is Nothing OrElse TypeOf item Is GridItem
                item = item.Parent
            Loop
            ' Paging and expanding post back straight to RaisePostBackEvent and raise no
            ' ItemCommand here, while Telerik raises ItemCommand for its own Page and
            ' ExpandCollapse commands as well.
            RaiseEvent ItemCommand(Me, New GridCommandEventArgs(item, source, command))
            Return True
        End Function

        ''' <summary>"Page:n" shows page n, "Expand:i" shows or hides row i's nested view and "Drop:i:j" is
        ''' row i dropped on row j.</summary>
        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            EnsureChildControls()
            Dim parts = eventArgument.Split(":"c)
            Select Case parts(0)
                Case "Page"
                    CurrentPageIndex = CInt(parts(1))
                    Rebind()
                Case "Expand"
                    Dim key = "," & parts(1) & ","
                    Expanded = If(Expanded.Contains(key), Expanded.Replace(key, ","), Expanded & parts(1) & ",")
                    Rebind()
                Case "Drop"
                    Dim rows = MasterTableView.GetItems(GridItemType.Item)
                    RaiseEvent RowDrop(Me, New GridDragDropEventArgs(rows(CInt(parts(1))), rows(CInt(parts(2)))))
            End Select
        End Sub
    End Class
End Namespace
