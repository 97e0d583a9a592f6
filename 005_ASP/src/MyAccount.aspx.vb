Namespace TicketDesk
    ''' <summary>
    ''' Lets the signed-in user change their display name, email and password; the details form and
    ''' the password form save separately, each with its own button and message label.
    ''' </summary>
    Public Class MyAccount
        Inherits Page

        Protected WithEvents ScriptManager1 As ScriptManager
        Protected WithEvents Label1 As Label
        Protected WithEvents DisplayName As TextBox
        Protected WithEvents DisplayNameRequired As RequiredFieldValidator
        Protected WithEvents EmailLabel As Label
        Protected WithEvents Email As TextBox
        Protected WithEvents EmailRequired As RequiredFieldValidator
        Protected WithEvents RegularExpressionValidator1 As RegularExpressionValidator
        Protected WithEvents SaveDetails As Button
        Protected WithEvents DetailsMessage As Label
        Protected WithEvents UserDetailsValidationSummary As ValidationSummary
        Protected WithEvents Panel1 As Panel
        Protected WithEvents AccordionPane1 As AjaxControlToolkit.AccordionPane
        Protected WithEvents OldPasswordLabel As Label
        Protected WithEvents OldPassword As TextBox
        Protected WithEvents RequiredFieldValidator1 As RequiredFieldValidator
        Protected WithEvents PasswordLabel As Label
        Protected WithEvents Password As TextBox
        Protected WithEvents PasswordRequired As RequiredFieldValidator
        Protected WithEvents ConfirmPasswordLabel As Label
        Protected WithEvents ConfirmPassword As TextBox
        Protected WithEvents ConfirmPasswordRequired As RequiredFieldValidator
        Protected WithEvents SavePassword As Button
        Protected WithEvents PasswordMessage As Label
        Protected WithEvents ValidationSummary1 As ValidationSummary
        Protected WithEvents PasswordPane As Panel
        Protected WithEvents AccordionPane2 As AjaxControlToolkit.AccordionPane
        Protected WithEvents UserAccountAccordion As AjaxControlToolkit.Accordion
        Protected WithEvents UpdatePanelMyAccount As UpdatePanel

        Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
            If Not IsPostBack Then
                ' The boxes are filled only on the first request, so that on a postback the values
                ' the user typed reach the save handlers instead of being overwritten; GetUser()
                ' with no argument returns the logged-in user.
                DisplayName.Text = CStr(HttpContext.Current.Profile.GetPropertyValue("DisplayName"))
                Email.Text = Membership.GetUser().Email
            End If
        End Sub

        Protected Sub SaveDetails_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Nothing is saved when the page's validation failed, so required fields and the email
            ' pattern are enforced before any store is touched.
            If Not IsValid Then Return
            HttpContext.Current.Profile.SetPropertyValue("DisplayName", DisplayName.Text)
            ' SetPropertyValue only changes the profile in memory; Save writes it out.
            HttpContext.Current.Profile.Save()
            Dim user As MembershipUser = Membership.GetUser()
            user.Email = Email.Text
            ' GetUser returns a MembershipUser object, and the new email is stored only when that
            ' object is passed to UpdateUser.
            Membership.UpdateUser(user)
            DetailsMessage.Text = "Your account details have been saved."
        End Sub

        Protected Sub SavePassword_Click(ByVal sender As Object, ByVal e As EventArgs)
            If Not IsValid Then Return
            ' The match is checked here in code, because the password fields have only required
            ' validators and no compare validator.
            If Password.Text <> ConfirmPassword.Text Then
                PasswordMessage.Text = "The new password and its confirmation do not match."
            ElseIf Membership.GetUser().ChangePassword(OldPassword.Text, Password.Text) Then
                PasswordMessage.Text = "Your password has been changed."
            Else
                PasswordMessage.Text = "The old password is wrong."
            End If
        End Sub
    End Class
End Namespace
