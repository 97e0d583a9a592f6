Namespace TicketDesk.Controls
    Public Class DisplayTicket
        Inherits System.Web.UI.UserControl

        Public Property EnableEditControls As Boolean
    End Class
End Namespace
