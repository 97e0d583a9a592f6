Namespace TicketDesk
    Public Class Login
        Inherits System.Web.UI.Page

        Protected WithEvents LoginForm As System.Web.UI.WebControls.Login
        Protected WithEvents CreateUserForm As System.Web.UI.WebControls.CreateUserWizard

        Protected Sub CreateUserForm_CreatedUser(ByVal sender As Object, ByVal e As EventArgs)
        End Sub

        Protected Sub CreateUserForm_CreatingUser(ByVal sender As Object, ByVal e As LoginCancelEventArgs)
        End Sub
    End Class
End Namespace
