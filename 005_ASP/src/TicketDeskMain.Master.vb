Namespace TicketDesk
    Public Class TicketDeskMain
        Inherits MasterPage

        Protected WithEvents MainContentPlaceHolder As ContentPlaceHolder
        Protected WithEvents AdminLinkContainer As HtmlGenericControl

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            AdminLinkContainer.Visible = Engine.SecurityManager.IsAdministrator
        End Sub

        ' Renders without indenting: Mono's writer puts its indent tabs into a multi-line text box's text.
        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            MyBase.Render(New HtmlTextWriter(writer.InnerWriter, String.Empty))
        End Sub
    End Class
End Namespace
