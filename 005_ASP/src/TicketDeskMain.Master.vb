Namespace TicketDesk
    Public Class TicketDeskMain
        Inherits System.Web.UI.MasterPage

        Protected WithEvents MainContentPlaceHolder As ContentPlaceHolder
        Protected WithEvents AdminLinkContainer As HtmlGenericControl

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            AdminLinkContainer.Visible = TicketDesk.Engine.SecurityManager.IsAdministrator
        End Sub
    End Class
End Namespace
