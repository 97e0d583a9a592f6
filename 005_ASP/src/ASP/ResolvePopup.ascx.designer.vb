Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class controls_resolvepopup_ascx
    Inherits TicketDesk.Controls.ResolvePopup

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/ResolvePopup.ascx"
        If Not __initialized Then
            __stringResource = MyBase.ReadStringResource()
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

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManagerProxy1() As ScriptManagerProxy
        Dim ctrl As ScriptManagerProxy = New ScriptManagerProxy()
        ScriptManagerProxy1 = ctrl
        ctrl.ID = "ScriptManagerProxy1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlShowResolveButton() As Button
        Dim ctrl As Button = New Button()
        ShowResolveButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ShowResolveButton"
        ctrl.CausesValidation = False
        ctrl.Text = "Resolve"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlResolveModalPopupExtender() As ModalPopupExtender
        Dim ctrl As ModalPopupExtender = New ModalPopupExtender()
        ResolveModalPopupExtender = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.BehaviorID = "resolveBH"
        ctrl.ID = "ResolveModalPopupExtender"
        ctrl.TargetControlID = "ShowResolveButton"
        ctrl.PopupControlID = "ResolvePanel"
        ctrl.BackgroundCssClass = "ModalBackground"
        ctrl.CancelControlID = "CancelResolveButton"
        ctrl.DropShadow = True
        ctrl.PopupDragHandleControlID = "ResolvePanelHandle"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlResolvePanelHandle() As Panel
        Dim ctrl As Panel = New Panel()
        ResolvePanelHandle = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ResolvePanelHandle"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Do you want to resolve this ticket?<br />" & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCommentsRequiredValidator() As RequiredFieldValidator
        Dim ctrl As RequiredFieldValidator = New RequiredFieldValidator()
        CommentsRequiredValidator = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "CommentsRequiredValidator"
        ctrl.Display = ValidatorDisplay.Dynamic
        ctrl.ControlToValidate = "CommentsTextBox"
        ctrl.ValidationGroup = "ResolvePopup"
        ctrl.Text = "*"
        ctrl.ErrorMessage = "Comments are required"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCommentsTextBox() As TextBox
        Dim ctrl As TextBox = New TextBox()
        CommentsTextBox = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ValidationGroup = "ResolvePopup"
        ctrl.ID = "CommentsTextBox"
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Rows = 5
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlResolveButton() As Button
        Dim ctrl As Button = New Button()
        ResolveButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ResolveButton"
        ctrl.ValidationGroup = "ResolvePopup"
        ctrl.Text = "Resolve Ticket"
        RemoveHandler ctrl.Click, AddressOf MyBase.ResolveButton_Click
        AddHandler ctrl.Click, AddressOf MyBase.ResolveButton_Click
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCancelResolveButton() As Button
        Dim ctrl As Button = New Button()
        CancelResolveButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "CancelResolveButton"
        ctrl.CausesValidation = False
        ctrl.ValidationGroup = "ResolvePopup"
        ctrl.Text = "Nevermind"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlResolvePanel() As Panel
        Dim ctrl As Panel = New Panel()
        ResolvePanel = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ResolvePanel"
        ctrl.CssClass = "ModalPopup"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Panel = __BuildControlResolvePanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding:5px;"">" & vbCrLf & "            <br />" & vbCrLf & "            Comments (required): "))
        Dim commentsValidator As RequiredFieldValidator = __BuildControlCommentsRequiredValidator()
        parser.AddParsedSubObject(commentsValidator)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            "))
        Dim commentsBox As TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br />" & vbCrLf & "             "))
        Dim submitButton As Button = __BuildControlResolveButton()
        parser.AddParsedSubObject(submitButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Button = __BuildControlCancelResolveButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controls_resolvepopup_ascx)
        Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As Button = __BuildControlShowResolveButton()
        parser.AddParsedSubObject(showButton)
        Dim popupExtender As ModalPopupExtender = __BuildControlResolveModalPopupExtender()
        parser.AddParsedSubObject(popupExtender)
        Dim popupPanel As Panel = __BuildControlResolvePanel()
        parser.AddParsedSubObject(popupPanel)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(3).RenderControl(__w)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
