Namespace TicketDesk
    ''' <summary>
    ''' The page's work is done by its DisplayTicket control; this class only declares fields.
    ''' </summary>
    Public Class ViewTicket
        Inherits Page

        Protected WithEvents ScriptManager1 As ScriptManager
        Protected WithEvents DisplayTicketView As Controls.DisplayTicket
    End Class
End Namespace
