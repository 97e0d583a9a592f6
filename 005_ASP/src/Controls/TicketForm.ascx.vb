Namespace TicketDesk.Controls
    Public Class TicketForm
        Inherits System.Web.UI.UserControl
    End Class
End Namespace
