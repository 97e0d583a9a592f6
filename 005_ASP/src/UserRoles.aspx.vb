Namespace TicketDesk
    Public Class UserRoles
        Inherits System.Web.UI.Page

        Protected WithEvents UserListBox As System.Web.UI.WebControls.ListBox
        Protected WithEvents UserRolesList As System.Web.UI.WebControls.CheckBoxList
        Protected WithEvents DeleteUserButton As System.Web.UI.WebControls.Button
        Protected WithEvents DeleteUserConfirm As AjaxControlToolkit.ConfirmButtonExtender
        Protected WithEvents UserRolesPanel As System.Web.UI.WebControls.Panel
        Protected WithEvents MessageLabel As System.Web.UI.WebControls.Label

        Protected Sub DeleteUserButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub UserListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub UserRolesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
