Namespace TicketDesk.Admin
    Public Class Admin
        Inherits MasterPage

        Protected WithEvents AdminHomeLink As HyperLink
        Protected WithEvents SettingsLink As HyperLink
        Protected WithEvents UsersLink As HyperLink
        Protected WithEvents UsersLinkContainer As HtmlGenericControl
        Protected WithEvents AdminContentPlaceHolder As ContentPlaceHolder

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' The users link container is shown only when the security mode is "SQL". In any other
            ' mode, it and the link inside it are hidden.
            UsersLinkContainer.Visible = (Engine.SecurityManager.SecurityMode = "SQL")
        End Sub
    End Class
End Namespace
