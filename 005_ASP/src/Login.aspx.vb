Namespace TicketDesk
    Public Class Login
        Inherits Page

        Protected WithEvents LoginForm As System.Web.UI.WebControls.Login
        Protected WithEvents CreateUserForm As CreateUserWizard

        ' Puts the new user in the submitters role with the display name given, then logs them in
        ' and sends them on to the page they asked for.
        Protected Sub CreateUserForm_CreatedUser(ByVal sender As Object, ByVal e As EventArgs)
            Dim userName As String = CreateUserForm.UserName
            Roles.AddUserToRole(userName, Engine.SecurityManager.TicketSubmittersRoleName)
            Dim profile As ProfileBase = ProfileBase.Create(userName)
            Dim displayName As TextBox = CType(CreateUserForm.CreateUserStep.ContentTemplateContainer.FindControl("DisplayName"), TextBox)
            profile.SetPropertyValue("DisplayName", displayName.Text)
            profile.Save()
            FormsAuthentication.SetAuthCookie(userName, False)
            Response.Redirect(If(Request.QueryString("ReturnUrl"), FormsAuthentication.DefaultUrl))
        End Sub

        ' Nothing to check here: the wizard makes no account while one of its validators fails.
        Protected Sub CreateUserForm_CreatingUser(ByVal sender As Object, ByVal e As LoginCancelEventArgs)
        End Sub
    End Class
End Namespace
