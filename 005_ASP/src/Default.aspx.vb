Namespace TicketDesk
    Public Class _Default
        Inherits System.Web.UI.Page

        Protected WithEvents form1 As HtmlForm

    End Class
End Namespace
