Namespace TicketDesk.Admin
    Public Class Admin
        Inherits System.Web.UI.MasterPage

        Protected WithEvents AdminHomeLink As System.Web.UI.WebControls.HyperLink
        Protected WithEvents SettingsLink As System.Web.UI.WebControls.HyperLink
        Protected WithEvents UsersLink As System.Web.UI.WebControls.HyperLink
        Protected WithEvents UsersLinkContainer As System.Web.UI.HtmlControls.HtmlGenericControl
        Protected WithEvents AdminContentPlaceHolder As System.Web.UI.WebControls.ContentPlaceHolder

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            UsersLinkContainer.Visible = (TicketDesk.Engine.SecurityManager.SecurityMode = "SQL")
        End Sub
    End Class
End Namespace
