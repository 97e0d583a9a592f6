Namespace TicketDesk.Admin
    Public Class Settings
        Inherits System.Web.UI.Page

        Protected WithEvents ScriptManager1 As System.Web.UI.ScriptManager
        Protected WithEvents TicketPrioritiesEditor1 As TicketDesk.Admin.Controls.TicketPrioritiesEditor
        Protected WithEvents AccordionPane1 As AjaxControlToolkit.AccordionPane
        Protected WithEvents TicketCategoriesEditor1 As TicketDesk.Admin.Controls.TicketCategoriesEditor
        Protected WithEvents AccordionPane2 As AjaxControlToolkit.AccordionPane
        Protected WithEvents TicketTypesEditor1 As TicketDesk.Admin.Controls.TicketTypesEditor
        Protected WithEvents AccordionPane3 As AjaxControlToolkit.AccordionPane
        Protected WithEvents SettingsAccordion As AjaxControlToolkit.Accordion
    End Class
End Namespace
