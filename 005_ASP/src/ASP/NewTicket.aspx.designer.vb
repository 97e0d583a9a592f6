Option Strict On
Option Explicit On


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class newticket_aspx
    Inherits Global.TicketDesk.NewTicket
    Implements Global.System.Web.SessionState.IRequiresSessionState, Global.System.Web.IHttpHandler

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        MyBase.AppRelativeVirtualPath = "~/NewTicket.aspx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
            Dim dependencies(4) As String
            dependencies(0) = "~/NewTicket.aspx"
            dependencies(1) = "~/TicketDeskMain.Master"
            dependencies(2) = "~/Controls/EditDetails.ascx"
            dependencies(3) = "~/Controls/TagPicker.ascx"
            dependencies(4) = "~/Controls/TicketForm.ascx"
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
    Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlNewTicketForm() As Global.ASP.controls_ticketform_ascx
        Dim ticketForm As Global.ASP.controls_ticketform_ascx = New Global.ASP.controls_ticketform_ascx()
        NewTicketForm = ticketForm
        ticketForm.InitializeAsUserControl(Me.Page)
        ticketForm.ID = "NewTicketForm"
        Return ticketForm
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCreateTicketButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        CreateTicketButton = button
        button.TemplateControl = Me
        button.ApplyStyleSheetSkin(Me)
        button.ID = "CreateTicketButton"
        button.Text = "Create Ticket"
        button.UseSubmitBehavior = False
        RemoveHandler button.Click, AddressOf MyBase.CreateTicketButton_Click
        AddHandler button.Click, AddressOf MyBase.CreateTicketButton_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control3() As Global.System.Web.UI.WebControls.ValidationSummary
        Dim summary As Global.System.Web.UI.WebControls.ValidationSummary = New Global.System.Web.UI.WebControls.ValidationSummary()
        summary.TemplateControl = Me
        summary.ApplyStyleSheetSkin(Me)
        Return summary
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMessageLabel() As Global.System.Web.UI.WebControls.Label
        Dim label As Global.System.Web.UI.WebControls.Label = New Global.System.Web.UI.WebControls.Label()
        MessageLabel = label
        label.TemplateControl = Me
        label.ApplyStyleSheetSkin(Me)
        label.ID = "MessageLabel"
        label.ForeColor = Global.System.Drawing.Color.Red
        Return label
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim ticketForm As Global.ASP.controls_ticketform_ascx = Me.__BuildControlNewTicketForm()
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(ticketForm)
        Dim button As Global.System.Web.UI.WebControls.Button = Me.__BuildControlCreateTicketButton()
        parser.AddParsedSubObject(button)
        Dim summary As Global.System.Web.UI.WebControls.ValidationSummary = Me.__BuildControl__control3()
        parser.AddParsedSubObject(summary)
        Dim label As Global.System.Web.UI.WebControls.Label = Me.__BuildControlMessageLabel()
        parser.AddParsedSubObject(label)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__Render__control2))
    End Sub

    Private Sub __Render__control2(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        __w.Write(vbCrLf)
        __w.Write(vbCrLf & vbCrLf & "    <div class=""Block"">" & vbCrLf & "        <div class=""BlockHeader"" style=""font-size: larger; font-weight:bold; text-align:center;"">" & vbCrLf & "            Create a new ticket" & vbCrLf & "        </div>" & vbCrLf & "        ")
        parameterContainer.Controls(0).RenderControl(__w)
        MyBase.WriteUTF8ResourceString(__w, 8335, 523, True)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(" You may add file attachments after the ticket has been created." & vbCrLf & "                    </td>" & vbCrLf & "                    </tr><tr>" & vbCrLf & "                    <td style=""vertical-align: top;"">" & vbCrLf & "                        ")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "                        ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As newticket_aspx)
        __ctrl.Theme = "TicketDeskTheme"
        __ctrl.Title = "Submit New Ticket"
        __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
        Me.InitializeCulture()
        MyBase.AddContentTemplate("MainContentPlaceHolder", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2)))
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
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
        Return 2118201930
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
