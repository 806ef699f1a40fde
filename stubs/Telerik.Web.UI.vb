' Stand-in for the Telerik UI for ASP.NET AJAX controls that the licences page uses, which no
' registry serves: only the types and members that the page calls, written from those callers.
' RadGrid and RadComboBox do their server-side work; Telerik's client-side script engine is not
' rebuilt, so its settings are held and otherwise unused, and partial-page updates become full
' postbacks.
Namespace Telerik.Web

    Public Class SkinRegistrar

        ' The skin art is not to be had: each skin image is a blank placeholder under ~/images/.
        Public Shared Function GetWebResourceUrl(page As Page, type As Type, name As String) As String
            ' The type argument is ignored, whereas Telerik looks the resource up in that type's
            ' assembly.
            Return page.ResolveUrl("~/images/" & name)
        End Function

    End Class

End Namespace

Namespace Telerik.Web.UI

    ' Mono's ScriptManager.RegisterStartupScript needs a ScriptManager on the page.
    Public Class RadScriptManager
        Inherits ScriptManager

        ''' <summary>
        ''' EnablePartialRendering is switched off here, whereas ScriptManager's own default is on,
        ''' so no control on the page gets a partial update.
        ''' </summary>
        Public Sub New()
            EnablePartialRendering = False
        End Sub

    End Class

    ' Renders through the render method that the page sets on it.
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    Public Class RadAjaxManager
        Inherits WebControl

        Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection

        ''' <summary>
        ''' Writes no markup at all, where Telerik's RadAjaxManager writes the client script that
        ''' carries its AjaxSettings.
        ''' </summary>
        Protected Overrides Sub Render(writer As HtmlTextWriter)
        End Sub

    End Class

    Public Class AjaxSettingsCollection
        Inherits List(Of AjaxSetting)
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New AjaxUpdatedControlsCollection
    End Class

    Public Class AjaxUpdatedControlsCollection
        Inherits List(Of AjaxUpdatedControl)
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
    End Class

    Public Enum GridPagerMode
        Advanced
    End Enum

    Public Enum AnimationType
        OutQuint
    End Enum

    Public Class GridPagerStyle
        Public Property Mode As GridPagerMode
    End Class

    Public Class GridGroupingSettings
        Public Property CaseSensitive As Boolean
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
            Reorder
        End Enum

        Public Property AllowColumnsReorder As Boolean
        Public Property ReorderColumnsOnClient As Boolean
        Public Property ColumnsReorderMethod As GridColumnsReorderMethod
        Public Property EnableRowHoverStyle As Boolean
        Public ReadOnly Property Selecting As New GridSelecting
        Public ReadOnly Property Resizing As New GridResizing

    End Class

    Public Class AnimationSettings
        Public Property Type As AnimationType
        Public Property Duration As Integer
    End Class

    Public Class GridFilterMenu
        Public Property Skin As String
        Public Property EnableTheming As Boolean
        Public ReadOnly Property CollapseAnimation As New AnimationSettings
    End Class

    Public Class GridTemplateColumn
        Public Property ItemTemplate As ITemplate
        Public Property DataField As String
        Public Property UniqueName As String
        Public Property SortExpression As String
        Public Property HeaderText As String
        Public Property DataType As Type
        Public Property Visible As Boolean = True
        Public ReadOnly Property HeaderStyle As New TableItemStyle
        Public ReadOnly Property ItemStyle As New TableItemStyle
    End Class

    Public Class GridColumnCollection
        Inherits List(Of GridTemplateColumn)
    End Class

    Public Class GridTableView
        Public Property DataKeyNames As String()
        Public Property ClientDataKeyNames As String()
        Public Property AllowFilteringByColumn As Boolean
        Public ReadOnly Property PagerStyle As New GridPagerStyle
        Public ReadOnly Property Columns As New GridColumnCollection
        ' One Hashtable of the DataKeyNames fields for each row, by ItemIndex.
        Public ReadOnly Property DataKeyValues As New List(Of Hashtable)
    End Class

    ' A row: the naming container of its cells' controls, giving them its DataItem.
    Public Class GridItem
        Inherits TableRow
        Implements INamingContainer, IDataItemContainer

        Public Property DataItem As Object Implements IDataItemContainer.DataItem
        Public Property ItemIndex As Integer Implements IDataItemContainer.DataItemIndex, IDataItemContainer.DisplayIndex
        Public Property OwnerTableView As GridTableView

    End Class

    Public Class GridDataItem
        Inherits GridItem
    End Class

    Public Class GridNeedDataSourceEventArgs
        Inherits EventArgs
    End Class

    Public Class GridItemEventArgs
        Inherits EventArgs

        Public Sub New(item As GridItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As GridItem

    End Class

    Public Class GridCommandEventArgs
        Inherits CommandEventArgs

        Public Sub New(item As GridItem, command As CommandEventArgs)
            MyBase.New(command)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As GridItem

    End Class

    ' Renders the visible columns of MasterTableView as a table, one GridDataItem row per data item,
    ' with a plain pager and sorting by a click on a column header.
    Public Class RadGrid
        Inherits WebControl
        Implements IPostBackEventHandler, INamingContainer

        Public Event NeedDataSource As EventHandler(Of GridNeedDataSourceEventArgs)
        Public Event ItemDataBound As EventHandler(Of GridItemEventArgs)
        Public Event ItemCommand As EventHandler(Of GridCommandEventArgs)

        Public ReadOnly Property MasterTableView As New GridTableView
        Public ReadOnly Property GroupingSettings As New GridGroupingSettings
        Public ReadOnly Property ClientSettings As New GridClientSettings
        Public ReadOnly Property FilterMenu As New GridFilterMenu
        Public Property Skin As String
        Public Property AutoGenerateColumns As Boolean
        Public Property ShowStatusBar As Boolean
        Public Property EnableLinqExpressions As Boolean
        Public Property AllowSorting As Boolean
        Public Property DataSource As Object

        Private RowCount As Integer

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Div)
        End Sub

        ' Paging and sorting survive postbacks in view state.
        Public Property AllowPaging As Boolean
            Get
                Return CBool(If(ViewState("AllowPaging"), False))
            End Get
            Set(value As Boolean)
                ViewState("AllowPaging") = value
            End Set
        End Property

        Public Property PageSize As Integer
            Get
                Return CInt(If(ViewState("PageSize"), 10))
            End Get
            Set(value As Integer)
                ViewState("PageSize") = value
            End Set
        End Property

        Public Property CurrentPageIndex As Integer
            Get
                Return CInt(If(ViewState("CurrentPageIndex"), 0))
            End Get
            Set(value As Integer)
                ViewState("CurrentPageIndex") = value
            End Set
        End Property

        ' The DataView sort of the rows: a column's SortExpression and ASC or DESC.
        Private Property Sort As String
            Get
                Return CStr(ViewState("Sort"))
            End Get
            Set(value As String)
                ViewState("Sort") = value
            End Set
        End Property

        Private Function VisibleColumns() As IEnumerable(Of GridTemplateColumn)
            Return MasterTableView.Columns.Where(Function(column) column.Visible)
        End Function

        ' The rows are built on every load, so that the controls inside them exist to raise their
        ' events on a postback.
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            ' Since Rebind runs here, NeedDataSource is raised on every request, postbacks
            ' included. Telerik's RadGrid raises it only when it has to bind, such as the first
            ' load or a page or sort change.
            Rebind()
        End Sub

        Public Sub Rebind()
            RaiseEvent NeedDataSource(Me, New GridNeedDataSourceEventArgs())
            Controls.Clear()
            MasterTableView.DataKeyValues.Clear()
            Dim rows As New DataView(CType(DataSource, DataTable))
            rows.Sort = Sort
            RowCount = rows.Count
            Dim first As Integer = If(AllowPaging, CurrentPageIndex * PageSize, 0)
            Dim last As Integer = If(AllowPaging, Math.Min(first + PageSize, RowCount), RowCount) - 1
            For index As Integer = first To last
                ' Rows are bound anew on every request, so they keep no view state of their own.
                Dim item As New GridDataItem With {.ID = "r" & (index - first), .ItemIndex = index - first, .DataItem = rows(index), .OwnerTableView = MasterTableView, .EnableViewState = False}
                Dim keys As New Hashtable
                For Each name As String In MasterTableView.DataKeyNames
                    keys(name) = rows(index)(name)
                Next
                MasterTableView.DataKeyValues.Add(keys)
                For Each column As GridTemplateColumn In VisibleColumns()
                    Dim cell As New TableCell
                    cell.ApplyStyle(column.ItemStyle)
                    column.ItemTemplate.InstantiateIn(cell)
                    item.Cells.Add(cell)
                Next
                Controls.Add(item)
                item.DataBind()
                RaiseEvent ItemDataBound(Me, New GridItemEventArgs(item))
            Next
        End Sub

        ' A command raised inside a row, such as a LinkButton's, reaches ItemCommand with its row.
        Protected Overrides Function OnBubbleEvent(source As Object, args As EventArgs) As Boolean
            If TypeOf args IsNot CommandEventArgs Then Return False
            RaiseEvent ItemCommand(Me, New GridCommandEventArgs(CType(CType(source, Control).NamingContainer, GridItem), CType(args, CommandEventArgs)))
            Return True
        End Function

        ' "Page$n" shows page n; "Sort$expression" sorts by it, and a second click on the same
        ' column reverses the order.
        Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
            Page.ClientScript.ValidateEvent(UniqueID, eventArgument)
            Dim parts As String() = eventArgument.Split("$"c)
            If parts(0) = "Page" Then
                CurrentPageIndex = CInt(parts(1))
            Else
                ' Sorting only alternates between the two orders. For example, with Sort at
                ' "LicenseID ASC", a click on that header gives "LicenseID DESC", and the next
                ' click gives ASC again. Telerik's RadGrid by default also goes back to unsorted
                ' on a third click.
                Sort = parts(1) & If(Sort = parts(1) & " ASC", " DESC", " ASC")
            End If
            Rebind()
        End Sub

        Private Function PostBackLink(argument As String, text As String) As String
            Return "<a href=""" & HttpUtility.HtmlAttributeEncode(Page.ClientScript.GetPostBackClientHyperlink(Me, argument, True)) & """>" & text & "</a>"
        End Function

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.Write("<table class=""rgMasterTable""><thead><tr>")
            For Each column As GridTemplateColumn In VisibleColumns()
                Dim header As New TableHeaderCell With {.Text = HttpUtility.HtmlEncode(column.HeaderText)}
                header.ApplyStyle(column.HeaderStyle)
                If AllowSorting Then header.Text = PostBackLink("Sort$" & column.SortExpression, header.Text)
                header.RenderControl(writer)
            Next
            writer.Write("</tr></thead><tbody>")
            RenderChildren(writer)
            writer.Write("</tbody>")
            Dim pageCount As Integer = If(AllowPaging, CInt(Math.Ceiling(RowCount / PageSize)), 1)
            ' Whatever PagerStyle.Mode holds, the pager is one link per page, with the current
            ' page as plain text. Telerik's Advanced mode also has a page-number box and a
            ' page-size box.
            If pageCount > 1 Then
                writer.Write("<tfoot><tr class=""rgPager""><td colspan=""" & VisibleColumns().Count() & """>")
                For pageIndex As Integer = 0 To pageCount - 1
                    writer.Write(If(pageIndex = CurrentPageIndex, "<span>" & (pageIndex + 1) & "</span>", PostBackLink("Page$" & pageIndex, CStr(pageIndex + 1))) & " ")
                Next
                writer.Write("</td></tr></tfoot>")
            End If
            writer.Write("</table>")
        End Sub

    End Class

    Public Class RadComboBoxItem
        Inherits WebControl

        Public Property Text As String
        Public Property Value As String
        Public Property ImageUrl As String
        Friend Selected As Boolean

        Public Sub New()
            MyBase.New(HtmlTextWriterTag.Option)
        End Sub

        ' An item with no Value answers its Text.
        Friend ReadOnly Property ValueOrText As String
            Get
                Return If(Value = "", Text, Value)
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Value, ValueOrText)
            If Selected Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
            If ImageUrl <> "" Then writer.AddStyleAttribute(HtmlTextWriterStyle.BackgroundImage, ImageUrl)
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            writer.WriteEncodedText(Text)
        End Sub

    End Class

    Public Class RadComboBoxItemCollection
        Inherits List(Of RadComboBoxItem)
    End Class

    Public Class RadComboBoxSelectedIndexChangedEventArgs
        Inherits EventArgs
    End Class

    ' Renders its Items as a select. With AutoPostBack a change first calls the client function
    ' named by OnClientSelectedIndexChanging, which may cancel it through args.set_cancel(true),
    ' then posts back; SelectedIndexChanged is raised when the posted value differs.
    Public Class RadComboBox
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Event SelectedIndexChanged As EventHandler(Of RadComboBoxSelectedIndexChangedEventArgs)

        Public ReadOnly Property Items As New RadComboBoxItemCollection
        Public Property Skin As String
        Public Property AutoPostBack As Boolean
        Public Property OnClientSelectedIndexChanging As String

        Private ChangeScript As String

        Public Sub New()
            ' Renders a native select element, where Telerik's RadComboBox renders its own markup
            ' of div and input elements.
            MyBase.New(HtmlTextWriterTag.Select)
        End Sub

        Public Property SelectedValue As String
            Get
                Return CStr(If(ViewState("SelectedValue"), Items(0).ValueOrText))
            End Get
            Set(value As String)
                ViewState("SelectedValue") = value
            End Set
        End Property

        Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Dim posted As String = postCollection(postDataKey)
            If posted Is Nothing OrElse posted = SelectedValue Then Return False
            SelectedValue = posted
            Return True
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
            RaiseEvent SelectedIndexChanged(Me, New RadComboBoxSelectedIndexChangedEventArgs())
        End Sub

        Protected Overrides Sub OnPreRender(e As EventArgs)
            MyBase.OnPreRender(e)
            If Not AutoPostBack Then Return
            ChangeScript = Page.ClientScript.GetPostBackEventReference(Me, "")
            If OnClientSelectedIndexChanging <> "" Then
                ChangeScript = "var s=this,c=false;" & OnClientSelectedIndexChanging & "(s,{get_item:function(){return{get_value:function(){return s.value}}},set_cancel:function(v){c=v}});" &
                    "if(c){s.value='" & HttpUtility.JavaScriptStringEncode(SelectedValue) & "'}else{" & ChangeScript & "}"
            End If
        End Sub

        Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
            writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
            If ChangeScript <> "" Then writer.AddAttribute(HtmlTextWriterAttribute.Onchange, ChangeScript)
            MyBase.AddAttributesToRender(writer)
        End Sub

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For Each item As RadComboBoxItem In Items
                item.Selected = item.ValueOrText = SelectedValue
                item.RenderControl(writer)
            Next
        End Sub

    End Class

End Namespace
