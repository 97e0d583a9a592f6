Option Strict On
Option Explicit On

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class login_aspx
    Inherits TicketDesk.Login
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/Login.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/Login.aspx"
            dependencies(1) = "~/TicketDeskMain.Master"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        MyBase.Server.ScriptTimeout = 30000000
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As ProfileCommon
        Get
            Return CType(Me.Context.Profile, ProfileCommon)
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlLoginForm() As System.Web.UI.WebControls.Login
        Dim ctrl As System.Web.UI.WebControls.Login = New System.Web.UI.WebControls.Login()
        LoginForm = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LoginForm"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control5() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "UserNameLabel"
        ctrl.AssociatedControlID = "UserName"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("User " & vbCrLf & "                                                Name:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control6() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "UserName"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control7() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "UserNameRequired"
        ctrl.ControlToValidate = "UserName"
        ctrl.ErrorMessage = "User Name is required."
        ctrl.ToolTip = "User Name is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control8() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Label1"
        ctrl.AssociatedControlID = "DisplayName"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Display " & vbCrLf & "                                                Name:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control9() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DisplayName"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control10() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "DisplayNameRequired"
        ctrl.ControlToValidate = "DisplayName"
        ctrl.ErrorMessage = "Display Name is required."
        ctrl.ToolTip = "Display Name is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control11() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "PasswordLabel"
        ctrl.AssociatedControlID = "Password"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Password:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control12() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Password"
        ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control13() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "PasswordRequired"
        ctrl.ControlToValidate = "Password"
        ctrl.ErrorMessage = "Password is required."
        ctrl.ToolTip = "Password is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control14() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ConfirmPasswordLabel"
        ctrl.AssociatedControlID = "ConfirmPassword"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Confirm Password:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control15() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ConfirmPassword"
        ctrl.TextMode = System.Web.UI.WebControls.TextBoxMode.Password
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control16() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "ConfirmPasswordRequired"
        ctrl.ControlToValidate = "ConfirmPassword"
        ctrl.ErrorMessage = "Confirm Password is required."
        ctrl.ToolTip = "Confirm Password is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control17() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "EmailLabel"
        ctrl.AssociatedControlID = "Email"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("E-mail:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control18() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Email"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control19() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "EmailRequired"
        ctrl.ControlToValidate = "Email"
        ctrl.ErrorMessage = "E-mail is required."
        ctrl.ToolTip = "E-mail is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control20() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "QuestionLabel"
        ctrl.AssociatedControlID = "Question"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Security " & vbCrLf & "                                                Question:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control21() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Question"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control22() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "QuestionRequired"
        ctrl.ControlToValidate = "Question"
        ctrl.ErrorMessage = "Security question is required."
        ctrl.ToolTip = "Security question is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control23() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AnswerLabel"
        ctrl.AssociatedControlID = "Answer"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Security " & vbCrLf & "                                                Answer:"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control24() As System.Web.UI.WebControls.TextBox
        Dim ctrl As System.Web.UI.WebControls.TextBox = New System.Web.UI.WebControls.TextBox()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "Answer"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control25() As System.Web.UI.WebControls.RequiredFieldValidator
        Dim ctrl As System.Web.UI.WebControls.RequiredFieldValidator = New System.Web.UI.WebControls.RequiredFieldValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "AnswerRequired"
        ctrl.ControlToValidate = "Answer"
        ctrl.ErrorMessage = "Security answer is required."
        ctrl.ToolTip = "Security answer is required."
        ctrl.ValidationGroup = "CreateUserForm"
        Dim parser As System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl("*"))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control26() As System.Web.UI.WebControls.CompareValidator
        Dim ctrl As System.Web.UI.WebControls.CompareValidator = New System.Web.UI.WebControls.CompareValidator()
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "PasswordCompare"
        ctrl.ControlToCompare = "Password"
        ctrl.ControlToValidate = "ConfirmPassword"
        ctrl.Display = System.Web.UI.WebControls.ValidatorDisplay.Dynamic
        ctrl.ErrorMessage = "The Password and Confirmation Password must match."
        ctrl.ValidationGroup = "CreateUserForm"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control27() As System.Web.UI.WebControls.Literal
        Dim ctrl As System.Web.UI.WebControls.Literal = New System.Web.UI.WebControls.Literal()
        ctrl.TemplateControl = Me
        ctrl.ID = "ErrorMessage"
        ctrl.EnableViewState = False
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.Control)
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(1734, 463, True))
        Dim userNameLabel As System.Web.UI.WebControls.Label = __BuildControl__control5()
        parser.AddParsedSubObject(userNameLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim userNameTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control6()
        parser.AddParsedSubObject(userNameTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim userNameRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control7()
        parser.AddParsedSubObject(userNameRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(2197, 258, True))
        Dim displayNameLabel As System.Web.UI.WebControls.Label = __BuildControl__control8()
        parser.AddParsedSubObject(displayNameLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim displayNameTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control9()
        parser.AddParsedSubObject(displayNameTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim displayNameRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control10()
        parser.AddParsedSubObject(displayNameRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(2455, 258, True))
        Dim passwordLabel As System.Web.UI.WebControls.Label = __BuildControl__control11()
        parser.AddParsedSubObject(passwordLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim passwordTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control12()
        parser.AddParsedSubObject(passwordTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim passwordRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control13()
        parser.AddParsedSubObject(passwordRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(2713, 258, True))
        Dim confirmPasswordLabel As System.Web.UI.WebControls.Label = __BuildControl__control14()
        parser.AddParsedSubObject(confirmPasswordLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim confirmPasswordTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control15()
        parser.AddParsedSubObject(confirmPasswordTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim confirmPasswordRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control16()
        parser.AddParsedSubObject(confirmPasswordRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(2971, 258, True))
        Dim emailLabel As System.Web.UI.WebControls.Label = __BuildControl__control17()
        parser.AddParsedSubObject(emailLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim emailTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control18()
        parser.AddParsedSubObject(emailTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim emailRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control19()
        parser.AddParsedSubObject(emailRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(3229, 258, True))
        Dim questionLabel As System.Web.UI.WebControls.Label = __BuildControl__control20()
        parser.AddParsedSubObject(questionLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim questionTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control21()
        parser.AddParsedSubObject(questionTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim questionRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control22()
        parser.AddParsedSubObject(questionRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(3487, 258, True))
        Dim answerLabel As System.Web.UI.WebControls.Label = __BuildControl__control23()
        parser.AddParsedSubObject(answerLabel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                "))
        Dim answerTextBox As System.Web.UI.WebControls.TextBox = __BuildControl__control24()
        parser.AddParsedSubObject(answerTextBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                                "))
        Dim answerRequired As System.Web.UI.WebControls.RequiredFieldValidator = __BuildControl__control25()
        parser.AddParsedSubObject(answerRequired)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(3745, 271, True))
        Dim passwordCompare As System.Web.UI.WebControls.CompareValidator = __BuildControl__control26()
        parser.AddParsedSubObject(passwordCompare)
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(4016, 290, True))
        Dim errorMessageLiteral As System.Web.UI.WebControls.Literal = __BuildControl__control27()
        parser.AddParsedSubObject(errorMessageLiteral)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As System.Web.UI.WebControls.CreateUserWizardStep
        Dim ctrl As System.Web.UI.WebControls.CreateUserWizardStep = New System.Web.UI.WebControls.CreateUserWizardStep()
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control4))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control28() As System.Web.UI.WebControls.CompleteWizardStep
        Dim ctrl As System.Web.UI.WebControls.CompleteWizardStep = New System.Web.UI.WebControls.CompleteWizardStep()
        ctrl.ApplyStyleSheetSkin(Me)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As System.Web.UI.WebControls.WizardStepCollection)
        Dim createStep As System.Web.UI.WebControls.CreateUserWizardStep = __BuildControl__control3()
        __ctrl.Add(createStep)
        Dim completeStep As System.Web.UI.WebControls.CompleteWizardStep = __BuildControl__control28()
        __ctrl.Add(completeStep)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCreateUserForm() As System.Web.UI.WebControls.CreateUserWizard
        Dim ctrl As System.Web.UI.WebControls.CreateUserWizard = New System.Web.UI.WebControls.CreateUserWizard()
        CreateUserForm = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "CreateUserForm"
        __BuildControl__control2(ctrl.WizardSteps)
        RemoveHandler ctrl.CreatedUser, AddressOf MyBase.CreateUserForm_CreatedUser
        AddHandler ctrl.CreatedUser, AddressOf MyBase.CreateUserForm_CreatedUser
        RemoveHandler ctrl.CreatingUser, AddressOf MyBase.CreateUserForm_CreatingUser
        AddHandler ctrl.CreatingUser, AddressOf MyBase.CreateUserForm_CreatingUser
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim loginControl As System.Web.UI.WebControls.Login = __BuildControlLoginForm()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(loginControl)
        Dim createUserWizard As System.Web.UI.WebControls.CreateUserWizard = __BuildControlCreateUserForm()
        parser.AddParsedSubObject(createUserWizard)
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderContent1))
    End Sub

    Private Sub __RenderContent1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf)
        MyBase.WriteUTF8ResourceString(__w, 4306, 257, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "            </td>" & vbCrLf & "            <td style=""vertical-align: top;"">" & vbCrLf & "                <div class=""Block"">" & vbCrLf & "                    <div class=""BlockHeader"">" & vbCrLf & "                        Register:</div>" & vbCrLf & "                    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "            </td>" & vbCrLf & "        </tr>" & vbCrLf & "    </table>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As login_aspx)
        __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
        __ctrl.Title = "Login"
        __ctrl.Theme = "TicketDeskTheme"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return -711522593
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
