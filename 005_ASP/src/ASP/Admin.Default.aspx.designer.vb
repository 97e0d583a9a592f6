Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_default_aspx
        Inherits TicketDesk.Admin.Default
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Admin/Default.aspx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                Dim dependencies(2) As String
                dependencies(0) = "~/Admin/Default.aspx"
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
        Private Function __BuildControlUsersTool() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            UsersTool = cell
            cell.TemplateControl = Me
            cell.ID = "UsersTool"
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""AdminItemContainer_Users"">" & vbCrLf & "                        <a href=""UserRoles.aspx"">Manage Users and Roles</a>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
            Return cell
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(__ctrl As Control)
            Dim cell As HtmlTableCell = __BuildControlUsersTool()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(cell)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent2))
        End Sub

        Private Sub __RenderContent2(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf & "    ")
            MyBase.WriteUTF8ResourceString(__w, 1438, 296, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "            </tr>" & vbCrLf & "        </tbody>" & vbCrLf & "    </table>" & vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As admin_default_aspx)
            __ctrl.Theme = "TicketDeskTheme"
            __ctrl.MasterPageFile = "~/Admin/Admin.Master"
            __ctrl.Title = "TicketDesk Administration"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("AdminContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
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
            Return -281595073
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
