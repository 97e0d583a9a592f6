Namespace TicketDesk
    ''' <summary>
    ''' Master page for the ticket center that marks which view's menu link is current.
    ''' </summary>
    Public Class TicketCenterMaster
        Inherits MasterPage

        Protected WithEvents UnassignedTicketsMenuLink As HyperLink
        Protected WithEvents AssignedTicketsMenuLink As HyperLink
        Protected WithEvents StatusTicketsMenuLink As HyperLink
        Protected WithEvents TagsTicketMenuLink As HyperLink
        Protected WithEvents SubContentPlaceHolder As ContentPlaceHolder

        ' The menu link of the view shown is bold.
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' ?View is compared exactly as written. Any other value, or none at all, bolds the
            ' unassigned link, which matches the default view that TicketCenter shows.
            Select Case Request.QueryString("View")
                Case "assigned"
                    AssignedTicketsMenuLink.Font.Bold = True
                Case "status"
                    StatusTicketsMenuLink.Font.Bold = True
                Case "tagsandcategories"
                    TagsTicketMenuLink.Font.Bold = True
                Case Else
                    UnassignedTicketsMenuLink.Font.Bold = True
            End Select
        End Sub
    End Class
End Namespace
