Namespace TicketDesk
    Public Class TicketCenter1
        Inherits System.Web.UI.MasterPage

        Protected WithEvents UnassignedTicketsMenuLink As HyperLink
        Protected WithEvents AssignedTicketsMenuLink As HyperLink
        Protected WithEvents StatusTicketsMenuLink As HyperLink
        Protected WithEvents TagsTicketMenuLink As HyperLink
        Protected WithEvents SubContentPlaceHolder As ContentPlaceHolder
    End Class
End Namespace
