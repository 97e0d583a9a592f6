Namespace TicketDesk.Admin.Controls
    Public Class TicketPrioritiesEditor
        Inherits System.Web.UI.UserControl
    End Class
End Namespace
