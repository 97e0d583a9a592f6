Namespace TicketDesk.Engine
    ' Who the user is, their display name and roles, and the user lists of the ticket popups.
    ' The role names and the security mode stand in web.config's appSettings.
    Public NotInheritable Class SecurityManager

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property SecurityMode() As String
            Get
                Return ConfigurationManager.AppSettings("SecurityMode")
            End Get
        End Property

        Public Shared ReadOnly Property TicketSubmittersRoleName() As String
            Get
                Return ConfigurationManager.AppSettings("TicketSubmittersRoleName")
            End Get
        End Property

        Public Shared ReadOnly Property HelpDeskStaffRoleName() As String
            Get
                Return ConfigurationManager.AppSettings("HelpDeskStaffRoleName")
            End Get
        End Property

        Public Shared ReadOnly Property AdministrativeRoleName() As String
            Get
                Return ConfigurationManager.AppSettings("AdministrativeRoleName")
            End Get
        End Property

        Public Shared ReadOnly Property CurrentUserName() As String
            Get
                Return HttpContext.Current.User.Identity.Name
            End Get
        End Property

        Public Shared ReadOnly Property IsHelpDeskStaff() As Boolean
            Get
                Return Roles.IsUserInRole(HelpDeskStaffRoleName)
            End Get
        End Property

        Public Shared ReadOnly Property IsAdministrator() As Boolean
            Get
                Return Roles.IsUserInRole(AdministrativeRoleName)
            End Get
        End Property

        ' The profile's display name, else the user name; "" for no user.
        Public Shared Function GetUserDisplayName(ByVal userName As String) As String
            If String.IsNullOrEmpty(userName) Then Return ""
            Dim displayName As String = CStr(ProfileBase.Create(userName).GetPropertyValue("DisplayName"))
            Return If(String.IsNullOrEmpty(displayName), userName, displayName)
        End Function

        ' The help-desk staff, sorted: the users a ticket can be assigned to.
        Public Shared Function GetHelpDeskUsers() As List(Of String)
            Return Roles.GetUsersInRole(HelpDeskStaffRoleName).OrderBy(Function(u) u).ToList()
        End Function

        ' The ticket submitters, sorted: the users who can own a ticket.
        Public Shared Function GetTicketSubmitterUsers() As List(Of String)
            Return Roles.GetUsersInRole(TicketSubmittersRoleName).OrderBy(Function(u) u).ToList()
        End Function
    End Class
End Namespace
