Namespace TicketDesk.Admin
    ''' <summary>
    ''' The page has no code of its own: these fields only give access to the markup's controls,
    ''' which are the script manager, the three editors for priorities, categories and ticket types,
    ''' and an accordion with three panes.
    ''' </summary>
    Public Class Settings
        Inherits Page

        Protected WithEvents ScriptManager1 As ScriptManager
        Protected WithEvents TicketPrioritiesEditor1 As Controls.TicketPrioritiesEditor
        Protected WithEvents AccordionPane1 As AjaxControlToolkit.AccordionPane
        Protected WithEvents TicketCategoriesEditor1 As Controls.TicketCategoriesEditor
        Protected WithEvents AccordionPane2 As AjaxControlToolkit.AccordionPane
        Protected WithEvents TicketTypesEditor1 As Controls.TicketTypesEditor
        Protected WithEvents AccordionPane3 As AjaxControlToolkit.AccordionPane
        Protected WithEvents SettingsAccordion As AjaxControlToolkit.Accordion
    End Class
End Namespace
