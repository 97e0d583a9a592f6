Namespace TicketDesk.Controls
    Public Class ChangeTagsPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeTagsButton As ImageButton
        Protected WithEvents ChangeTagsModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeTagsPanelHandle As Panel
        Protected WithEvents TagPickerControl As TicketDesk.Controls.TagPicker
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeTagsButton As Button
        Protected WithEvents CancelChangeTagsButton As Button
        Protected WithEvents ChangeTagsPanel As Panel

        Protected Sub ChangeTagsButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
