Namespace TicketDesk.Controls
    Public Class ResolvePopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowResolveButton As Button
        Protected WithEvents ResolveModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ResolvePanelHandle As Panel
        Protected WithEvents CommentsRequiredValidator As RequiredFieldValidator
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ResolveButton As Button
        Protected WithEvents CancelResolveButton As Button
        Protected WithEvents ResolvePanel As Panel

        Protected Sub ResolveButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
