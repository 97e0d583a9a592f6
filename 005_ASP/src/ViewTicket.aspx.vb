Namespace TicketDesk
    Public Class ViewTicket
        Inherits System.Web.UI.Page

        Protected WithEvents ScriptManager1 As ScriptManager
        Protected WithEvents DisplayTicketView As TicketDesk.Controls.DisplayTicket
    End Class
End Namespace
