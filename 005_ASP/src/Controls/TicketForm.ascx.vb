Namespace TicketDesk.Controls
    Public Class TicketForm
        Inherits UserControl

        Protected WithEvents ScriptManager1 As ScriptManager
        Protected WithEvents TitleRequiredValidator As RequiredFieldValidator
        Protected WithEvents TitleTextBox As TextBox
        Protected WithEvents TypeDropDownList As DropDownList
        Protected WithEvents CategoryDropDownList As DropDownList
        Protected WithEvents PriorityDropDownList As DropDownList
        Protected WithEvents DetailsEditor As EditDetails
        Protected WithEvents TagPickerControl As TagPicker

        ' A new ticket holding the form's values; no priority when "-" is picked.
        Public Function GetTicket() As Engine.Linq.Ticket
            ' Only an empty selected value becomes Nothing. The ticket is only built here, with no
            ' id, dates or users set, and Title is taken as typed.
            Return New Engine.Linq.Ticket With {.Title = TitleTextBox.Text, .Type = TypeDropDownList.SelectedValue,
                .Category = CategoryDropDownList.SelectedValue, .Priority = If(PriorityDropDownList.SelectedValue = "", Nothing, PriorityDropDownList.SelectedValue),
                .Details = DetailsEditor.Details, .TagList = TagPickerControl.TagList}
        End Function

        ' Fills the lists from the site settings.
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            ' The lists are filled on the first request only. On postbacks the drop-downs keep
            ' their items and the user's choices, which GetTicket then reads.
            If IsPostBack Then Return
            Using context As New Engine.Linq.TicketDataDataContext()
                ' Each list takes the Name column of its table. Because the source is a list of
                ' strings, each item's text and value are both the name.
                TypeDropDownList.DataSource = context.TicketTypes.Select(Function(i) i.Name).ToList()
                CategoryDropDownList.DataSource = context.Categories.Select(Function(i) i.Name).ToList()
                PriorityDropDownList.DataSource = context.Priorities.Select(Function(i) i.Name).ToList()
                ' DataBind runs inside the Using block, while the loaded lists are still at hand,
                ' and each drop-down is bound to its own list.
                TypeDropDownList.DataBind()
                CategoryDropDownList.DataBind()
                PriorityDropDownList.DataBind()
            End Using
        End Sub
    End Class
End Namespace
