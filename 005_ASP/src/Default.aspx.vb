Namespace TicketDesk
    Public Class _Default
        Inherits Page

        Protected WithEvents form1 As HtmlForm

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' Each load sends the browser to TicketCenter.aspx; "~" resolves from the application
            ' root.
            Response.Redirect("~/TicketCenter.aspx")
        End Sub
    End Class
End Namespace
