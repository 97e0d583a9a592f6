' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' A table of the bound items: each row holds the DragHandleTemplate with up and down links that
' post back and raise ItemReorder, and the ItemTemplate (EditItemTemplate for EditItemIndex); the
' InsertItemTemplate row comes first when ShowInsertItem. Buttons in the templates with the command
' "edit" set EditItemIndex, "update" ends the edit and raises UpdateCommand, "insert" raises
' InsertCommand. Like a Repeater, the rows are rebuilt from view state on postback (DataItem is then
' Nothing); the page binds DataSource again after a command to show the change.

Public Enum ReorderHandleAlignment
    Left = 0
End Enum

Public Enum ReorderListItemLayoutType
    Table = 0
End Enum

Public Enum ReorderListInsertLocation
    Beginning = 0
End Enum

Public Class ReorderList
    Inherits CompositeDataBoundControl
    Implements IPostBackEventHandler

    Private ReadOnly _items As New List(Of ReorderListItem)

    Public Property ItemTemplate As ITemplate
    Public Property EditItemTemplate As ITemplate
    Public Property InsertItemTemplate As ITemplate
    Public Property DragHandleTemplate As ITemplate
    Public Property ShowInsertItem As Boolean
    Public Property AllowReorder As Boolean = True
    ' Accepted; the layout is a table with the handle on the left and the insert row first, and a
    ' reorder always posts back.
    Public Property DragHandleAlignment As ReorderHandleAlignment
    Public Property LayoutType As ReorderListItemLayoutType
    Public Property ItemInsertLocation As ReorderListInsertLocation
    Public Property PostBackOnReorder As Boolean
    Public Property CallbackCssStyle As String

    Public Property EditItemIndex As Integer
        Get
            Dim value As Object = ViewState("EditItemIndex")
            Return If(value Is Nothing, -1, CInt(value))
        End Get
        Set(ByVal value As Integer)
            ViewState("EditItemIndex") = value
        End Set
    End Property

    Public Event ItemReorder As EventHandler(Of ReorderListItemReorderEventArgs)
    Public Event InsertCommand As EventHandler(Of ReorderListCommandEventArgs)
    Public Event UpdateCommand As EventHandler(Of ReorderListCommandEventArgs)

    Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
        Get
            Return HtmlTextWriterTag.Table
        End Get
    End Property

    Protected Overrides Function CreateChildControls(ByVal dataSource As IEnumerable, ByVal dataBinding As Boolean) As Integer
        _items.Clear()
        If ShowInsertItem AndAlso InsertItemTemplate IsNot Nothing Then
            Dim insertItem As New ReorderListItem(Nothing, -1)
            insertItem.ID = "InsertItem"
            InsertItemTemplate.InstantiateIn(insertItem.Content)
            Controls.Add(insertItem)
            If dataBinding Then insertItem.DataBind()
        End If
        Dim index As Integer = 0
        For Each dataItem As Object In dataSource
            Dim item As New ReorderListItem(dataItem, index)
            item.ID = "Item" & index.ToString(CultureInfo.InvariantCulture)
            If DragHandleTemplate IsNot Nothing Then DragHandleTemplate.InstantiateIn(item.Handle)
            Dim template As ITemplate = ItemTemplate
            If index = EditItemIndex AndAlso EditItemTemplate IsNot Nothing Then template = EditItemTemplate
            If template IsNot Nothing Then template.InstantiateIn(item.Content)
            Controls.Add(item)
            _items.Add(item)
            If dataBinding Then item.DataBind()
            index += 1
        Next
        Return index
    End Function

    Protected Overrides Function OnBubbleEvent(ByVal source As Object, ByVal args As EventArgs) As Boolean
        Dim e As ReorderListCommandEventArgs = TryCast(args, ReorderListCommandEventArgs)
        If e Is Nothing Then Return False
        Select Case e.CommandName.ToLowerInvariant()
            Case "edit"
                EditItemIndex = e.Item.ItemIndex
            Case "update"
                ' Ended before the event, so a handler that finds the value wrong can keep the row in edit.
                EditItemIndex = -1
                RaiseEvent UpdateCommand(Me, e)
            Case "insert"
                RaiseEvent InsertCommand(Me, e)
        End Select
        Return True
    End Function

    ' Called while an item row renders: the links that move item index one place up or down.
    Friend Sub RenderReorderLinks(ByVal writer As HtmlTextWriter, ByVal index As Integer)
        If Not AllowReorder Then Return
        If index > 0 Then RenderReorderLink(writer, index, index - 1, "Move up", "&#9650;")
        If index < _items.Count - 1 Then RenderReorderLink(writer, index, index + 1, "Move down", "&#9660;")
    End Sub

    Private Sub RenderReorderLink(ByVal writer As HtmlTextWriter, ByVal oldIndex As Integer, ByVal newIndex As Integer, ByVal title As String, ByVal text As String)
        Dim argument As String = oldIndex.ToString(CultureInfo.InvariantCulture) & ":" & newIndex.ToString(CultureInfo.InvariantCulture)
        writer.AddAttribute(HtmlTextWriterAttribute.Href, Page.ClientScript.GetPostBackClientHyperlink(Me, argument, True))
        writer.AddAttribute(HtmlTextWriterAttribute.Title, title)
        writer.RenderBeginTag(HtmlTextWriterTag.A)
        writer.Write(text)
        writer.RenderEndTag()
    End Sub

    Private Sub RaisePostBackEvent(ByVal eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        Page.ClientScript.ValidateEvent(UniqueID, eventArgument)
        Dim indexes As String() = eventArgument.Split(":"c)
        Dim oldIndex As Integer = Integer.Parse(indexes(0), CultureInfo.InvariantCulture)
        Dim newIndex As Integer = Integer.Parse(indexes(1), CultureInfo.InvariantCulture)
        EnsureChildControls()
        RaiseEvent ItemReorder(Me, New ReorderListItemReorderEventArgs(_items(oldIndex), oldIndex, newIndex))
    End Sub
End Class

' One row of a ReorderList; the insert row has ItemIndex -1.
Public Class ReorderListItem
    Inherits WebControl
    Implements IDataItemContainer

    Private ReadOnly _dataItem As Object
    Private ReadOnly _itemIndex As Integer
    Friend ReadOnly Handle As New PlaceHolder()
    Friend ReadOnly Content As New PlaceHolder()

    Friend Sub New(ByVal dataItem As Object, ByVal itemIndex As Integer)
        MyBase.New(HtmlTextWriterTag.Tr)
        _dataItem = dataItem
        _itemIndex = itemIndex
        Controls.Add(Handle)
        Controls.Add(Content)
    End Sub

    Public ReadOnly Property DataItem As Object Implements IDataItemContainer.DataItem
        Get
            Return _dataItem
        End Get
    End Property

    Public ReadOnly Property ItemIndex As Integer
        Get
            Return _itemIndex
        End Get
    End Property

    Private ReadOnly Property DataItemIndex As Integer Implements IDataItemContainer.DataItemIndex
        Get
            Return _itemIndex
        End Get
    End Property

    Private ReadOnly Property DisplayIndex As Integer Implements IDataItemContainer.DisplayIndex
        Get
            Return _itemIndex
        End Get
    End Property

    ' Commands of the buttons in the row go up to the list with this row.
    Protected Overrides Function OnBubbleEvent(ByVal source As Object, ByVal args As EventArgs) As Boolean
        Dim e As CommandEventArgs = TryCast(args, CommandEventArgs)
        If e Is Nothing Then Return False
        RaiseBubbleEvent(Me, New ReorderListCommandEventArgs(e, Me))
        Return True
    End Function

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        writer.RenderBeginTag(HtmlTextWriterTag.Td)
        Handle.RenderControl(writer)
        If _itemIndex >= 0 Then DirectCast(Parent, ReorderList).RenderReorderLinks(writer, _itemIndex)
        writer.RenderEndTag()
        writer.RenderBeginTag(HtmlTextWriterTag.Td)
        Content.RenderControl(writer)
        writer.RenderEndTag()
    End Sub
End Class

Public Class ReorderListCommandEventArgs
    Inherits CommandEventArgs

    Private ReadOnly _item As ReorderListItem

    Public Sub New(ByVal e As CommandEventArgs, ByVal item As ReorderListItem)
        MyBase.New(e)
        _item = item
    End Sub

    Public ReadOnly Property Item As ReorderListItem
        Get
            Return _item
        End Get
    End Property
End Class

Public Class ReorderListItemReorderEventArgs
    Inherits EventArgs

    Private ReadOnly _item As ReorderListItem
    Private ReadOnly _oldIndex As Integer
    Private ReadOnly _newIndex As Integer

    Public Sub New(ByVal item As ReorderListItem, ByVal oldIndex As Integer, ByVal newIndex As Integer)
        _item = item
        _oldIndex = oldIndex
        _newIndex = newIndex
    End Sub

    Public ReadOnly Property Item As ReorderListItem
        Get
            Return _item
        End Get
    End Property

    Public ReadOnly Property OldIndex As Integer
        Get
            Return _oldIndex
        End Get
    End Property

    Public ReadOnly Property NewIndex As Integer
        Get
            Return _newIndex
        End Get
    End Property
End Class
