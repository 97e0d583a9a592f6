Namespace TicketDesk.Admin
    Public Class [Default]
        Inherits System.Web.UI.Page

        Protected WithEvents UsersTool As HtmlTableCell
    End Class
End Namespace
