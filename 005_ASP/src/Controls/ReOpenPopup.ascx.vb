Namespace TicketDesk.Controls
    Public Class ReOpenPopup
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents ShowReOpenButton As Button
        Protected WithEvents ReOpenModalPopupExtender As AjaxControlToolkit.ModalPopupExtender
        Protected WithEvents ReOpenPanelHandle As Panel
        Protected WithEvents CommentsRequiredValidator As RequiredFieldValidator
        Protected WithEvents CommentsTextBox As TextBox
        Protected WithEvents ReOpenButton As Button
        Protected WithEvents CancelReOpenButton As Button
        Protected WithEvents ReOpenPanel As Panel

        Protected Sub ReOpenButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
