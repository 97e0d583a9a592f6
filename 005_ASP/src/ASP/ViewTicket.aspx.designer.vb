Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class viewticket_aspx
        Inherits TicketDesk.ViewTicket
        Implements IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/ViewTicket.aspx"
            If Not __initialized Then
                Dim dependencies(22) As String
                dependencies(0) = "~/Controls/CloseTicketPopup.ascx"
                dependencies(1) = "~/Controls/ForceCloseTicketPopup.ascx"
                dependencies(2) = "~/Controls/ChangeTitleTypePopup.ascx"
                dependencies(3) = "~/ViewTicket.aspx"
                dependencies(4) = "~/Controls/Attachments.ascx"
                dependencies(5) = "~/Controls/EditDetails.ascx"
                dependencies(6) = "~/Controls/ReOpenPopup.ascx"
                dependencies(7) = "~/Controls/TakeOverPopup.ascx"
                dependencies(8) = "~/Controls/ChangePriorityPopup.ascx"
                dependencies(9) = "~/Controls/ResolvePopup.ascx"
                dependencies(10) = "~/Controls/ChangeAffectsCustomerPopup.ascx"
                dependencies(11) = "~/Controls/RequestMoreInfoPopup.ascx"
                dependencies(12) = "~/Controls/AddComment.ascx"
                dependencies(13) = "~/Controls/ChangeCategoryPopup.ascx"
                dependencies(14) = "~/Controls/ChangeDetailsPopup.ascx"
                dependencies(15) = "~/Controls/AssignPopup.ascx"
                dependencies(16) = "~/Controls/DisplayTicket.ascx"
                dependencies(17) = "~/Controls/TagPicker.ascx"
                dependencies(18) = "~/TicketDeskMain.Master"
                dependencies(19) = "~/Controls/GiveUpPopup.ascx"
                dependencies(20) = "~/Controls/ChangeOwnedByPopup.ascx"
                dependencies(21) = "~/Controls/CancelMoreInfoPopup.ascx"
                dependencies(22) = "~/Controls/ChangeTagsPopup.ascx"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            MyBase.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.TemplateControl = Me
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDisplayTicketView() As controls_displayticket_ascx
            Dim ticketView As New controls_displayticket_ascx()
            DisplayTicketView = ticketView
            ticketView.InitializeAsUserControl(Me.Page)
            ticketView.ID = "DisplayTicketView"
            ticketView.EnableEditControls = True
            Return ticketView
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(__ctrl As Control)
            Dim manager As ScriptManager = __BuildControlScriptManager1()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(manager)
            Dim ticketView As controls_displayticket_ascx = __BuildControlDisplayTicketView()
            parser.AddParsedSubObject(ticketView)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent2))
        End Sub

        Private Sub __RenderContent2(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "   " & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As viewticket_aspx)
            __ctrl.Theme = "TicketDeskTheme"
            __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
            Me.InitializeCulture()
            MyBase.AddContentTemplate("MainContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            MyBase.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 289605637
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
