Namespace TicketDesk
    Public Class TicketCenter
        Inherits System.Web.UI.Page
    End Class
End Namespace
