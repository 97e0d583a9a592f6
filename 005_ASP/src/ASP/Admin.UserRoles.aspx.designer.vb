Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_userroles_aspx
        Inherits TicketDesk.UserRoles
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Admin/UserRoles.aspx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                Dim dependencies(2) As String
                dependencies(0) = "~/Admin/UserRoles.aspx"
                dependencies(1) = "~/Admin/Admin.Master"
                dependencies(2) = "~/TicketDeskMain.Master"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            MyBase.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As Global.ProfileCommon
            Get
                Return CType(Me.Context.Profile, Global.ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As ScriptManager
            Dim manager As New ScriptManager()
            manager.TemplateControl = Me
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserListBox() As ListBox
            Dim box As New ListBox()
            UserListBox = box
            box.TemplateControl = Me
            box.ApplyStyleSheetSkin(Me)
            DirectCast(box, IAttributeAccessor).SetAttribute("Style", "width: 100%; font-size: larger;")
            box.ID = "UserListBox"
            box.AutoPostBack = True
            RemoveHandler box.SelectedIndexChanged, AddressOf MyBase.UserListBox_SelectedIndexChanged
            AddHandler box.SelectedIndexChanged, AddressOf MyBase.UserListBox_SelectedIndexChanged
            Return box
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserRolesList() As CheckBoxList
            Dim rolesList As New CheckBoxList()
            UserRolesList = rolesList
            rolesList.ApplyStyleSheetSkin(Me)
            rolesList.ID = "UserRolesList"
            rolesList.AutoPostBack = True
            RemoveHandler rolesList.SelectedIndexChanged, AddressOf MyBase.UserRolesList_SelectedIndexChanged
            AddHandler rolesList.SelectedIndexChanged, AddressOf MyBase.UserRolesList_SelectedIndexChanged
            Return rolesList
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDeleteUserButton() As Button
            Dim deleteButton As New Button()
            DeleteUserButton = deleteButton
            deleteButton.ApplyStyleSheetSkin(Me)
            deleteButton.ID = "DeleteUserButton"
            deleteButton.Text = "Delete User"
            RemoveHandler deleteButton.Click, AddressOf MyBase.DeleteUserButton_Click
            AddHandler deleteButton.Click, AddressOf MyBase.DeleteUserButton_Click
            Return deleteButton
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDeleteUserConfirm() As ConfirmButtonExtender
            Dim confirm As New ConfirmButtonExtender()
            DeleteUserConfirm = confirm
            confirm.ApplyStyleSheetSkin(Me)
            confirm.ID = "DeleteUserConfirm"
            confirm.ConfirmText = "Are you sure you would like to delete this user (this action cannot be undone)?"
            confirm.TargetControlID = "DeleteUserButton"
            Return confirm
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUserRolesPanel() As Panel
            Dim rolesPanel As New Panel()
            UserRolesPanel = rolesPanel
            rolesPanel.TemplateControl = Me
            rolesPanel.ApplyStyleSheetSkin(Me)
            rolesPanel.ID = "UserRolesPanel"
            rolesPanel.Visible = False
            Dim parser As IParserAccessor = rolesPanel
            parser.AddParsedSubObject(MyBase.CreateResourceBasedLiteralControl(0, 375, True))
            Dim rolesList As CheckBoxList = __BuildControlUserRolesList()
            parser.AddParsedSubObject(rolesList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <br />" & vbCrLf & "                                    </div>" & vbCrLf & "                                    <div class=""BlockBody"">" & vbCrLf & "                                        "))
            Dim deleteButton As Button = __BuildControlDeleteUserButton()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Dim confirm As ConfirmButtonExtender = __BuildControlDeleteUserConfirm()
            parser.AddParsedSubObject(confirm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                </div>" & vbCrLf & "                            "))
            Return rolesPanel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlMessageLabel() As Label
            Dim message As New Label()
            MessageLabel = message
            message.TemplateControl = Me
            message.ApplyStyleSheetSkin(Me)
            message.ID = "MessageLabel"
            DirectCast(message, IAttributeAccessor).SetAttribute("Style", "color: #ff0000;")
            Return message
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(__ctrl As Control)
            Dim manager As ScriptManager = __BuildControl__control2()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(manager)
            Dim box As ListBox = __BuildControlUserListBox()
            parser.AddParsedSubObject(box)
            Dim rolesPanel As Panel = __BuildControlUserRolesPanel()
            parser.AddParsedSubObject(rolesPanel)
            Dim message As Label = __BuildControlMessageLabel()
            parser.AddParsedSubObject(message)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        Private Sub __RenderContent1(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            MyBase.WriteUTF8ResourceString(__w, 375, 649, True)
            parameterContainer.Controls(1).RenderControl(__w)
            MyBase.WriteUTF8ResourceString(__w, 1024, 414, True)
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "                            ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </tbody>" & vbCrLf & "            </table>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As admin_userroles_aspx)
            __ctrl.MasterPageFile = "~/Admin/Admin.Master"
            __ctrl.Theme = "TicketDeskTheme"
            __ctrl.Title = "TicketDesk Users & Roles"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("AdminContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1287890629
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
