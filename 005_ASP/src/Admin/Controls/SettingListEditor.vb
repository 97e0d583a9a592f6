Namespace TicketDesk.Admin.Controls
    ' What the three setting list editors share: the list shows the names in their order (bound in
    ' PreRender, so it shows each change); a name is added, renamed or moved and the list saved. An
    ' empty or repeated name is refused with a message.
    Public MustInherit Class SettingListEditor
        Inherits UserControl

        ''' <summary>
        ''' Chooses both the table ReadNames queries and the list name passed to SaveSettingList. In
        ''' ReadNames, any value other than "Priorities" or "Categories" reads the ticket types.
        ''' </summary>
        Private ReadOnly listName As String

        ' listName: "Priorities", "Categories" or "TicketTypes".
        Protected Sub New(ByVal listName As String)
            Me.listName = listName
        End Sub

        Protected MustOverride ReadOnly Property OrderList As AjaxControlToolkit.ReorderList
        Protected MustOverride ReadOnly Property MessageLabel As Label

        ''' <summary>
        ''' Reads the stored names fresh on each call, so the check sees the current list. A name
        ''' typed as "  Low " is stored as "Low" at index 0.
        ''' </summary>
        Protected Sub AddName(ByVal name As String)
            Dim names As List(Of String) = ReadNames()
            If Refused(name, names) Then Return
            names.Insert(0, name.Trim())
            Save(names)
        End Sub

        ''' <summary>
        ''' Only the other names are checked, so renaming a row to its own name, or to a change of
        ''' case of it, is allowed. With ["High","Low"], renaming index 1 to "high" is refused
        ''' because of "High". On refusal, the row stays in edit mode so the user can correct it.
        ''' </summary>
        Protected Sub RenameItem(ByVal index As Integer, ByVal name As String)
            Dim names As List(Of String) = ReadNames()
            Dim others As List(Of String) = names.Where(Function(n, i) i <> index).ToList()
            If Refused(name, others) Then
                OrderList.EditItemIndex = index
                Return
            End If
            names(index) = name.Trim()
            Save(names)
        End Sub

        ''' <summary>
        ''' The insert index applies to the list after the removal. For ["A","B","C"], moving 0 to 2
        ''' gives ["B","C"] and then ["B","C","A"].
        ''' </summary>
        Protected Sub MoveItem(ByVal oldIndex As Integer, ByVal newIndex As Integer)
            Dim names As List(Of String) = ReadNames()
            Dim name As String = names(oldIndex)
            names.RemoveAt(oldIndex)
            names.Insert(newIndex, name)
            Save(names)
        End Sub

        ''' <summary>
        ''' Binding happens in PreRender, after the command handlers have saved, so the list shows
        ''' the stored result of this request.
        ''' </summary>
        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            OrderList.DataSource = ReadNames()
            OrderList.DataBind()
        End Sub

        ''' <summary>
        ''' Returns True and sets the message when the name is blank or matches another name after
        ''' trimming, ignoring case. It returns False and leaves the label unchanged otherwise.
        ''' </summary>
        Private Function Refused(ByVal name As String, ByVal others As List(Of String)) As Boolean
            If String.IsNullOrWhiteSpace(name) Then
                MessageLabel.Text = "Please enter a name."
            ElseIf others.Contains(name.Trim(), StringComparer.OrdinalIgnoreCase) Then
                MessageLabel.Text = "The name """ & HttpUtility.HtmlEncode(name.Trim()) & """ is already in the list."
            Else
                Return False
            End If
            Return True
        End Function

        ''' <summary>
        ''' Opens a new data context for each call. ToList materializes the names before the context
        ''' is disposed.
        ''' </summary>
        Private Function ReadNames() As List(Of String)
            Using context As New Engine.Linq.TicketDataDataContext()
                Dim items As IQueryable(Of Engine.Linq.SettingListItem)
                Select Case listName
                    Case "Priorities"
                        items = context.Priorities
                    Case "Categories"
                        items = context.Categories
                    Case Else
                        items = context.TicketTypes
                End Select
                Return items.Select(Function(item) item.Name).ToList()
            End Using
        End Function

        Private Sub Save(ByVal names As List(Of String))
            Using context As New Engine.Linq.TicketDataDataContext()
                context.SaveSettingList(listName, names)
            End Using
            ' The message is cleared only after SaveSettingList returns, so if the save throws,
            ' the earlier message stays.
            MessageLabel.Text = ""
        End Sub
    End Class
End Namespace
