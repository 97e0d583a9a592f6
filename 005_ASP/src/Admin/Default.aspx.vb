Namespace TicketDesk.Admin
    Public Class [Default]
        Inherits System.Web.UI.Page

        Protected WithEvents UsersTool As HtmlTableCell

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            UsersTool.Visible = (TicketDesk.Engine.SecurityManager.SecurityMode = "SQL")
        End Sub
    End Class
End Namespace
