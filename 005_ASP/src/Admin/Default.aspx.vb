Namespace TicketDesk.Admin
    Public Class [Default]
        Inherits Page

        Protected WithEvents UsersTool As HtmlTableCell

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' The users tool cell is shown only when the security manager reports the "SQL" mode;
            ' any other mode hides it.
            UsersTool.Visible = (Engine.SecurityManager.SecurityMode = "SQL")
        End Sub
    End Class
End Namespace
