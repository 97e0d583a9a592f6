Namespace TicketDesk
    ''' <summary>
    ''' Administration page that lists users, shows and toggles the picked user's roles, and deletes
    ''' users.
    ''' </summary>
    Public Class UserRoles
        Inherits Page

        Protected WithEvents UserListBox As ListBox
        Protected WithEvents UserRolesList As CheckBoxList
        Protected WithEvents DeleteUserButton As Button
        Protected WithEvents DeleteUserConfirm As AjaxControlToolkit.ConfirmButtonExtender
        Protected WithEvents UserRolesPanel As Panel
        Protected WithEvents MessageLabel As Label

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            ' Filled only on first load, so postbacks keep the list and its selection.
            If Not IsPostBack Then ShowUsers()
        End Sub

        ' Handles also wires the older page, whose generated class does not; the newer page's
        ' generated class replaces this handler with its own, so it runs once there too.
        Protected Sub DeleteUserButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DeleteUserButton.Click
            ' Passing True also asks the provider to delete the user's related data. A False
            ' result leaves the user in place and shows the message.
            If Membership.DeleteUser(UserListBox.SelectedValue, True) Then
                ' Mono's membership provider leaves the deleted user's roles behind.
                For Each role As String In Roles.GetRolesForUser(UserListBox.SelectedValue)
                    ' SelectedValue still names the deleted user here, because ShowUsers has not
                    ' yet rebuilt the list.
                    Roles.RemoveUserFromRole(UserListBox.SelectedValue, role)
                Next
                ' Rebuilding the list drops the deleted user and hides the roles panel, since no
                ' user is picked any more.
                ShowUsers()
            Else
                MessageLabel.Text = "The user could not be deleted."
            End If
        End Sub

        Protected Sub UserListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            ShowUserRoles()
        End Sub

        Protected Sub UserRolesList_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' Each checkbox is compared with the stored membership, and only differences are
            ' written. A checked role the user lacks is added, and an unchecked role the user
            ' holds is removed.
            Dim userName As String = UserListBox.SelectedValue
            Try
                For Each item As ListItem In UserRolesList.Items
                    If item.Selected AndAlso Not Roles.IsUserInRole(userName, item.Value) Then
                        Roles.AddUserToRole(userName, item.Value)
                    ElseIf Not item.Selected AndAlso Roles.IsUserInRole(userName, item.Value) Then
                        Roles.RemoveUserFromRole(userName, item.Value)
                    End If
                Next
                ' Clears any earlier error after a successful pass.
                MessageLabel.Text = ""
            Catch ex As System.Configuration.Provider.ProviderException
                MessageLabel.Text = "The roles could not be changed: " & ex.Message
                ' Re-reading the roles makes the boxes match the store again; changes written
                ' before the failure stay.
                ShowUserRoles()
            End Try
        End Sub

        Private Sub ShowUsers()
            UserListBox.Items.Clear()
            For Each user As MembershipUser In Membership.GetAllUsers()
                UserListBox.Items.Add(user.UserName)
            Next
            ' The roles panel stays hidden until a user is picked.
            UserRolesPanel.Visible = False
        End Sub

        ' All roles, those of the picked user checked.
        Private Sub ShowUserRoles()
            UserRolesPanel.Visible = True
            UserRolesList.Items.Clear()
            For Each role As String In Roles.GetAllRoles()
                Dim item As New ListItem(role)
                ' Each box is checked when the picked user already holds that role.
                item.Selected = Roles.IsUserInRole(UserListBox.SelectedValue, role)
                UserRolesList.Items.Add(item)
            Next
        End Sub
    End Class
End Namespace
