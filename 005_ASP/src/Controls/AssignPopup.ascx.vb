Namespace TicketDesk.Controls
    Public Class AssignPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowAssignButton As Button
        Protected WithEvents HiddenShowAssignButton As Button
        Protected WithEvents AssignModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents AssignPanelHandle As Panel
        Protected WithEvents RequiredFieldValidator1 As RequiredFieldValidator
        Protected WithEvents PriorityList As RadioButtonList
        Protected WithEvents SetPriorityPanel As HtmlTableRow
        Protected WithEvents AssignDropDownList As DropDownList
        Protected WithEvents CompareValidator3 As CompareValidator
        Protected WithEvents ListSearchExtender1 As AjaxControlToolkit.ListSearchExtender
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents AssignButton As Button
        Protected WithEvents CancelAssignButton As Button
        Protected WithEvents AssignPanel As Panel

        Protected Sub AssignButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub ShowAssignButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
