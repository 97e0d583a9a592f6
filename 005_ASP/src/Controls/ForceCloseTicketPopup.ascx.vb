Namespace TicketDesk.Controls
    Public Class ForceCloseTicketPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As System.Web.UI.ScriptManagerProxy
        Protected WithEvents ShowForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents ForceCloseTicketModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ForceCloseTicketPanelHandle As System.Web.UI.WebControls.Panel
        Protected WithEvents CommentsRequiredValidator As System.Web.UI.WebControls.RequiredFieldValidator
        Protected WithEvents CommentsTextBox As System.Web.UI.WebControls.TextBox
        Protected WithEvents ForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents CancelForceCloseTicketButton As System.Web.UI.WebControls.Button
        Protected WithEvents ForceCloseTicketPanel As System.Web.UI.WebControls.Panel

        Protected Sub ForceCloseTicketButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
