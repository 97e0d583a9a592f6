Namespace TicketDesk.Controls
    Public Class ChangeOwnedByPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeOwnedByButton As ImageButton
        Protected WithEvents HiddenShowChangeOwnedByButton As Button
        Protected WithEvents ChangeOwnedByModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeOwnedByPanelHandle As Panel
        Protected WithEvents ChangeOwnedByDropDownList As DropDownList
        Protected WithEvents CompareValidator3 As CompareValidator
        Protected WithEvents ListSearchExtender1 As AjaxControlToolkit.ListSearchExtender
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeOwnedByButton As Button
        Protected WithEvents CancelChangeOwnedByButton As Button
        Protected WithEvents ChangeOwnedByPanel As Panel

        Protected Sub ChangeOwnedByButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub ShowChangeOwnedByButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
