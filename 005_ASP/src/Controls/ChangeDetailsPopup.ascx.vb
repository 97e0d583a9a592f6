Namespace TicketDesk.Controls
    Public Class ChangeDetailsPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowChangeDetailsButton As ImageButton
        Protected WithEvents ChangeDetailsModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ChangeDetailsPanelHandle As Panel
        Protected WithEvents EditDetailsControl As TicketDesk.Controls.EditDetails
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ChangeDetailsButton As Button
        Protected WithEvents CancelChangeDetailsButton As Button
        Protected WithEvents ChangeDetailsPanel As Panel

        Protected Sub ChangeDetailsButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
