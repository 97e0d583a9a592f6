Namespace TicketDesk.Controls
    Public Class EditDetails
        Inherits System.Web.UI.UserControl

        Protected WithEvents DetailsTextBox As TextBox
    End Class
End Namespace
