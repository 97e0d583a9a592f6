Option Strict On
Option Explicit On


Namespace ASP
Public Class userroles_aspx
    Inherits Global.TicketDesk.UserRoles
    Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/UserRoles.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            Dim dependencies(1) As String
            dependencies(0) = "~/UserRoles.aspx"
            dependencies(1) = "~/TicketDeskMain.Master"
            __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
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

    Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control2() As System.Web.UI.ScriptManager
        Dim scriptManagerControl As System.Web.UI.ScriptManager = New System.Web.UI.ScriptManager()
        scriptManagerControl.TemplateControl = Me
        Return scriptManagerControl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUserListBox() As System.Web.UI.WebControls.ListBox
        Dim listBox As System.Web.UI.WebControls.ListBox = New System.Web.UI.WebControls.ListBox()
        Me.UserListBox = listBox
        listBox.TemplateControl = Me
        listBox.ApplyStyleSheetSkin(Me)
        CType(listBox, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 100%; font-size:larger;")
        listBox.ID = "UserListBox"
        listBox.AutoPostBack = True
        RemoveHandler listBox.SelectedIndexChanged, AddressOf MyBase.UserListBox_SelectedIndexChanged
        AddHandler listBox.SelectedIndexChanged, AddressOf MyBase.UserListBox_SelectedIndexChanged
        Return listBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUserRolesList() As System.Web.UI.WebControls.CheckBoxList
        Dim checkBoxList As System.Web.UI.WebControls.CheckBoxList = New System.Web.UI.WebControls.CheckBoxList()
        Me.UserRolesList = checkBoxList
        checkBoxList.ApplyStyleSheetSkin(Me)
        checkBoxList.ID = "UserRolesList"
        checkBoxList.AutoPostBack = True
        RemoveHandler checkBoxList.SelectedIndexChanged, AddressOf MyBase.UserRolesList_SelectedIndexChanged
        AddHandler checkBoxList.SelectedIndexChanged, AddressOf MyBase.UserRolesList_SelectedIndexChanged
        Return checkBoxList
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMessageLabel() As System.Web.UI.WebControls.Label
        Dim label As System.Web.UI.WebControls.Label = New System.Web.UI.WebControls.Label()
        Me.MessageLabel = label
        label.ApplyStyleSheetSkin(Me)
        label.ID = "MessageLabel"
        CType(label, System.Web.UI.IAttributeAccessor).SetAttribute("style", "color:#ff0000;")
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDeleteUserButton() As System.Web.UI.WebControls.Button
        Dim button As System.Web.UI.WebControls.Button = New System.Web.UI.WebControls.Button()
        Me.DeleteUserButton = button
        button.ApplyStyleSheetSkin(Me)
        button.ID = "DeleteUserButton"
        button.Text = "Delete User"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlDeleteUserConfirm() As Global.AjaxControlToolkit.ConfirmButtonExtender
        Dim extender As Global.AjaxControlToolkit.ConfirmButtonExtender = New Global.AjaxControlToolkit.ConfirmButtonExtender()
        Me.DeleteUserConfirm = extender
        extender.ApplyStyleSheetSkin(Me)
        extender.ID = "DeleteUserConfirm"
        extender.ConfirmText = "Are you sure you would like to delete this user (this action cannot be undone)?"
        extender.TargetControlID = "DeleteUserButton"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlUserRolesPanel() As System.Web.UI.WebControls.Panel
        Dim panel As System.Web.UI.WebControls.Panel = New System.Web.UI.WebControls.Panel()
        Me.UserRolesPanel = panel
        panel.TemplateControl = Me
        panel.ApplyStyleSheetSkin(Me)
        panel.ID = "UserRolesPanel"
        panel.Visible = False
        Dim parser As System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(0, 375, True))
        Dim checkBoxList As System.Web.UI.WebControls.CheckBoxList = Me.__BuildControlUserRolesList()
        parser.AddParsedSubObject(checkBoxList)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        "))
        Dim label As System.Web.UI.WebControls.Label = Me.__BuildControlMessageLabel()
        parser.AddParsedSubObject(label)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                        <br />" & vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""BlockBody"">" & vbCrLf & "                                    "))
        Dim button As System.Web.UI.WebControls.Button = Me.__BuildControlDeleteUserButton()
        parser.AddParsedSubObject(button)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    "))
        Dim extender As Global.AjaxControlToolkit.ConfirmButtonExtender = Me.__BuildControlDeleteUserConfirm()
        parser.AddParsedSubObject(extender)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                </div>" & vbCrLf & "                            "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlContent1(ByVal __ctrl As System.Web.UI.Control)
        Dim scriptManagerControl As System.Web.UI.ScriptManager = Me.__BuildControl__control2()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(scriptManagerControl)
        Dim listBox As System.Web.UI.WebControls.ListBox = Me.__BuildControlUserListBox()
        parser.AddParsedSubObject(listBox)
        Dim panel As System.Web.UI.WebControls.Panel = Me.__BuildControlUserRolesPanel()
        parser.AddParsedSubObject(panel)
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf Me.__RenderContent1))
    End Sub

    Private Sub __RenderContent1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf)
        parameterContainer.Controls(0).RenderControl(__w)
        MyBase.WriteUTF8ResourceString(__w, 375, 648, True)
        parameterContainer.Controls(1).RenderControl(__w)
        MyBase.WriteUTF8ResourceString(__w, 1023, 413, True)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </tbody>" & vbCrLf & "            </table>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As userroles_aspx)
        __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
        __ctrl.Theme = "TicketDeskTheme"
        __ctrl.Title = "Manage User Roles"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        MyBase.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Function GetTypeHashCode() As Integer
        Return 282778300
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
