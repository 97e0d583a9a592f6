Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class myaccount_aspx
        Inherits Global.TicketDesk.MyAccount
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean

        Private Shared __stringResource As Object

        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/MyAccount.aspx"
            If Not myaccount_aspx.__initialized Then
                myaccount_aspx.__stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/MyAccount.aspx"
                dependencies(1) = "~/TicketDeskMain.Master"
                myaccount_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                myaccount_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <a href="""" style=""text-decoration: none;"">Change My Account Details</a>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlLabel1() As Label
            Dim ctrl As Label = New Label()
            Me.Label1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Label1"
            ctrl.AssociatedControlID = "DisplayName"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Display " & vbCrLf & "                                                Name:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDisplayName() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.DisplayName = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DisplayName"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDisplayNameRequired() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.DisplayNameRequired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "DisplayNameRequired"
            ctrl.ControlToValidate = "DisplayName"
            ctrl.ErrorMessage = "Display Name is required."
            ctrl.ToolTip = "Display Name is required."
            ctrl.ValidationGroup = "UserDetails"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlEmailLabel() As Label
            Dim ctrl As Label = New Label()
            Me.EmailLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "EmailLabel"
            ctrl.AssociatedControlID = "Email"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("E-mail:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlEmail() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.Email = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Email"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlEmailRequired() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.EmailRequired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "EmailRequired"
            ctrl.ControlToValidate = "Email"
            ctrl.ErrorMessage = "E-mail is required."
            ctrl.ToolTip = "E-mail is required."
            ctrl.ValidationGroup = "UserDetails"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlRegularExpressionValidator1() As RegularExpressionValidator
            Dim ctrl As RegularExpressionValidator = New RegularExpressionValidator()
            Me.RegularExpressionValidator1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RegularExpressionValidator1"
            ctrl.ValidationGroup = "UserDetails"
            ctrl.ControlToValidate = "Email"
            ctrl.ErrorMessage = "Must be a valid E-Mail address"
            ctrl.ToolTip = "Must be a valid E-Mail address"
            ctrl.ValidationExpression = "^\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*$"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlSaveDetails() As Button
            Dim ctrl As Button = New Button()
            Me.SaveDetails = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SaveDetails"
            ctrl.Text = "Save"
            ctrl.ValidationGroup = "UserDetails"
            RemoveHandler ctrl.Click, AddressOf MyBase.SaveDetails_Click
            AddHandler ctrl.Click, AddressOf MyBase.SaveDetails_Click
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlDetailsMessage() As Label
            Dim ctrl As Label = New Label()
            Me.DetailsMessage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "WarningText"
            ctrl.ID = "DetailsMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUserDetailsValidationSummary() As ValidationSummary
            Dim ctrl As ValidationSummary = New ValidationSummary()
            Me.UserDetailsValidationSummary = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ValidationGroup = "UserDetails"
            ctrl.ID = "UserDetailsValidationSummary"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPanel1() As Panel
            Dim ctrl As Panel = New Panel()
            Me.Panel1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Panel1"
            ctrl.DefaultButton = "SaveDetails"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table border=""0"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td align=""right"">" & vbCrLf & "                                            "))
            Dim nameLabel As Label = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim nameBox As TextBox = Me.__BuildControlDisplayName()
            parser.AddParsedSubObject(nameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim nameValidator As RequiredFieldValidator = Me.__BuildControlDisplayNameRequired()
            parser.AddParsedSubObject(nameValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td align=""right"">" & vbCrLf & "                                            "))
            Dim mailLabel As Label = Me.__BuildControlEmailLabel()
            parser.AddParsedSubObject(mailLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim mailBox As TextBox = Me.__BuildControlEmail()
            parser.AddParsedSubObject(mailBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim mailRequiredValidator As RequiredFieldValidator = Me.__BuildControlEmailRequired()
            parser.AddParsedSubObject(mailRequiredValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim mailFormatValidator As RegularExpressionValidator = Me.__BuildControlRegularExpressionValidator1()
            parser.AddParsedSubObject(mailFormatValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td colspan=""2"">" & vbCrLf & "                                            "))
            Dim saveButton As Button = Me.__BuildControlSaveDetails()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim messageLabel As Label = Me.__BuildControlDetailsMessage()
            parser.AddParsedSubObject(messageLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                            "))
            Dim summary As ValidationSummary = Me.__BuildControlUserDetailsValidationSummary()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control5(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim pane As Panel = Me.__BuildControlPanel1()
            parser.AddParsedSubObject(pane)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlAccordionPane1() As AccordionPane
            Dim ctrl As AccordionPane = New AccordionPane()
            Me.AccordionPane1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Header = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            ctrl.Content = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
            ctrl.ID = "AccordionPane1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control6(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <a href="""" style=""text-decoration: none;"">Change My Password</a>" & vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlOldPasswordLabel() As Label
            Dim ctrl As Label = New Label()
            Me.OldPasswordLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "OldPasswordLabel"
            ctrl.AssociatedControlID = "OldPassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Old Password:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlOldPassword() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.OldPassword = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "OldPassword"
            ctrl.TextMode = TextBoxMode.Password
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlRequiredFieldValidator1() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.RequiredFieldValidator1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RequiredFieldValidator1"
            ctrl.ControlToValidate = "OldPassword"
            ctrl.ErrorMessage = "Password is required."
            ctrl.ToolTip = "Password is required."
            ctrl.ValidationGroup = "ChangePassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPasswordLabel() As Label
            Dim ctrl As Label = New Label()
            Me.PasswordLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PasswordLabel"
            ctrl.AssociatedControlID = "Password"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("New Password:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPassword() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.Password = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Password"
            ctrl.TextMode = TextBoxMode.Password
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPasswordRequired() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.PasswordRequired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PasswordRequired"
            ctrl.ControlToValidate = "Password"
            ctrl.ErrorMessage = "New Password is required."
            ctrl.ToolTip = "New Password is required."
            ctrl.ValidationGroup = "ChangePassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlConfirmPasswordLabel() As Label
            Dim ctrl As Label = New Label()
            Me.ConfirmPasswordLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ConfirmPasswordLabel"
            ctrl.AssociatedControlID = "ConfirmPassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Confirm New Password:"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlConfirmPassword() As TextBox
            Dim ctrl As TextBox = New TextBox()
            Me.ConfirmPassword = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ConfirmPassword"
            ctrl.TextMode = TextBoxMode.Password
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlConfirmPasswordRequired() As RequiredFieldValidator
            Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
            Me.ConfirmPasswordRequired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ConfirmPasswordRequired"
            ctrl.ControlToValidate = "ConfirmPassword"
            ctrl.ErrorMessage = "Confirm New Password is required."
            ctrl.ToolTip = "Confirm New Password is required."
            ctrl.ValidationGroup = "ChangePassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("*"))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlSavePassword() As Button
            Dim ctrl As Button = New Button()
            Me.SavePassword = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "SavePassword"
            ctrl.Text = "Save"
            ctrl.ValidationGroup = "ChangePassword"
            RemoveHandler ctrl.Click, AddressOf MyBase.SavePassword_Click
            AddHandler ctrl.Click, AddressOf MyBase.SavePassword_Click
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPasswordMessage() As Label
            Dim ctrl As Label = New Label()
            Me.PasswordMessage = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "WarningText"
            ctrl.ID = "PasswordMessage"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlValidationSummary1() As ValidationSummary
            Dim ctrl As ValidationSummary = New ValidationSummary()
            Me.ValidationSummary1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ValidationGroup = "ChangePassword"
            ctrl.ID = "ValidationSummary1"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlPasswordPane() As Panel
            Dim ctrl As Panel = New Panel()
            Me.PasswordPane = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "PasswordPane"
            ctrl.DefaultButton = "SavePassword"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                <table border=""0"">" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td align=""right"">" & vbCrLf & "                                            "))
            Dim oldLabel As Label = Me.__BuildControlOldPasswordLabel()
            parser.AddParsedSubObject(oldLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim oldBox As TextBox = Me.__BuildControlOldPassword()
            parser.AddParsedSubObject(oldBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim oldValidator As RequiredFieldValidator = Me.__BuildControlRequiredFieldValidator1()
            parser.AddParsedSubObject(oldValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td align=""right"">" & vbCrLf & "                                            "))
            Dim newLabel As Label = Me.__BuildControlPasswordLabel()
            parser.AddParsedSubObject(newLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim newBox As TextBox = Me.__BuildControlPassword()
            parser.AddParsedSubObject(newBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim newValidator As RequiredFieldValidator = Me.__BuildControlPasswordRequired()
            parser.AddParsedSubObject(newValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td align=""right"">" & vbCrLf & "                                            "))
            Dim confirmLabel As Label = Me.__BuildControlConfirmPasswordLabel()
            parser.AddParsedSubObject(confirmLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim confirmBox As TextBox = Me.__BuildControlConfirmPassword()
            parser.AddParsedSubObject(confirmBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim confirmValidator As RequiredFieldValidator = Me.__BuildControlConfirmPasswordRequired()
            parser.AddParsedSubObject(confirmValidator)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                    <tr>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim saveButton As Button = Me.__BuildControlSavePassword()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            Dim messageLabel As Label = Me.__BuildControlPasswordMessage()
            parser.AddParsedSubObject(messageLabel)
            parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                            "))
            Dim summary As ValidationSummary = Me.__BuildControlValidationSummary1()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control7(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim pane As Panel = Me.__BuildControlPasswordPane()
            parser.AddParsedSubObject(pane)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlAccordionPane2() As AccordionPane
            Dim ctrl As AccordionPane = New AccordionPane()
            Me.AccordionPane2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.Header = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            ctrl.Content = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            ctrl.ID = "AccordionPane2"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal panes As AccordionPaneCollection)
            Dim firstPane As AccordionPane = Me.__BuildControlAccordionPane1()
            panes.Add(firstPane)
            Dim secondPane As AccordionPane = Me.__BuildControlAccordionPane2()
            panes.Add(secondPane)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUserAccountAccordion() As Accordion
            Dim ctrl As Accordion = New Accordion()
            Me.UserAccountAccordion = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "UserAccountAccordion"
            ctrl.SelectedIndex = 0
            ctrl.CssClass = "Block"
            ctrl.HeaderCssClass = "BlockHeader"
            ctrl.HeaderSelectedCssClass = "BlockHeader"
            ctrl.ContentCssClass = "BlockBody"
            ctrl.FadeTransitions = False
            ctrl.FramesPerSecond = 40
            ctrl.TransitionDuration = 250
            ctrl.AutoSize = AjaxControlToolkit.AutoSize.None
            ctrl.SuppressHeaderPostbacks = True
            ctrl.RequireOpenedPane = True
            Me.__BuildControl__control3(ctrl.Panes)
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim accordion As Accordion = Me.__BuildControlUserAccountAccordion()
            parser.AddParsedSubObject(accordion)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanelMyAccount() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanelMyAccount = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "UpdatePanelMyAccount"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlContent2(ByVal container As Control)
            Dim manager As ScriptManager = Me.__BuildControlScriptManager1()
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(manager)
            Dim myAccountPanel As UpdatePanel = Me.__BuildControlUpdatePanelMyAccount()
            parser.AddParsedSubObject(myAccountPanel)
            container.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderContent2))
        End Sub

        Private Sub __RenderContent2(ByVal writer As HtmlTextWriter, ByVal parameterContainer As Control)
            writer.Write(vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(writer)
            writer.Write(vbCrLf & "    ")
            parameterContainer.Controls(1).RenderControl(writer)
            writer.Write(vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal page As myaccount_aspx)
            page.MasterPageFile = "~/TicketDeskMain.Master"
            page.Title = "TicketDesk - My Account"
            page.Theme = "TicketDeskTheme"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
            Dim parser As IParserAccessor = page
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(myaccount_aspx.__stringResource, 0)
            Me.__BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(myaccount_aspx.__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return -65660556
        End Function

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
