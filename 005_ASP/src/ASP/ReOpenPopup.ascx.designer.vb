Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class controls_reopenpopup_ascx
    Inherits TicketDesk.Controls.ReOpenPopup

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/ReOpenPopup.ascx"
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
    Private Function __BuildControlShowReOpenButton() As Button
        Dim ctrl As Button = New Button()
        ShowReOpenButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ShowReOpenButton"
        ctrl.CausesValidation = False
        ctrl.Text = "Re-Open"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlReOpenModalPopupExtender() As ModalPopupExtender
        Dim ctrl As ModalPopupExtender = New ModalPopupExtender()
        ReOpenModalPopupExtender = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.BehaviorID = "reOpenBH"
        ctrl.ID = "ReOpenModalPopupExtender"
        ctrl.TargetControlID = "ShowReOpenButton"
        ctrl.PopupControlID = "ReOpenPanel"
        ctrl.BackgroundCssClass = "ModalBackground"
        ctrl.CancelControlID = "CancelReOpenButton"
        ctrl.DropShadow = True
        ctrl.PopupDragHandleControlID = "ReOpenPanelHandle"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlReOpenPanelHandle() As Panel
        Dim ctrl As Panel = New Panel()
        ReOpenPanelHandle = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ReOpenPanelHandle"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Do you want to re-open this ticket?<br />" & vbCrLf & "                " & vbCrLf & "            </div>" & vbCrLf & "        "))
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
        ctrl.ValidationGroup = "ReOpenPopup"
        ctrl.Text = "*"
        ctrl.ErrorMessage = "Comments are required"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCommentsTextBox() As TextBox
        Dim ctrl As TextBox = New TextBox()
        CommentsTextBox = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ValidationGroup = "ReOpenPopup"
        ctrl.ID = "CommentsTextBox"
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Rows = 5
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlReOpenButton() As Button
        Dim ctrl As Button = New Button()
        ReOpenButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ReOpenButton"
        ctrl.ValidationGroup = "ReOpenPopup"
        ctrl.Text = "Re-Open Ticket"
        RemoveHandler ctrl.Click, AddressOf MyBase.ReOpenButton_Click
        AddHandler ctrl.Click, AddressOf MyBase.ReOpenButton_Click
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCancelReOpenButton() As Button
        Dim ctrl As Button = New Button()
        CancelReOpenButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "CancelReOpenButton"
        ctrl.CausesValidation = False
        ctrl.ValidationGroup = "ReOpenPopup"
        ctrl.Text = "Nevermind"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlReOpenPanel() As Panel
        Dim ctrl As Panel = New Panel()
        ReOpenPanel = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ReOpenPanel"
        ctrl.CssClass = "ModalPopup"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Panel = __BuildControlReOpenPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding:5px;"">" & vbCrLf & "           " & vbCrLf & "           " & vbCrLf & "            <br />" & vbCrLf & "            Comments (required): "))
        Dim commentsValidator As RequiredFieldValidator = __BuildControlCommentsRequiredValidator()
        parser.AddParsedSubObject(commentsValidator)
        parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "            "))
        Dim commentsBox As TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br />" & vbCrLf & "             "))
        Dim submitButton As Button = __BuildControlReOpenButton()
        parser.AddParsedSubObject(submitButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Button = __BuildControlCancelReOpenButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controls_reopenpopup_ascx)
        Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As Button = __BuildControlShowReOpenButton()
        parser.AddParsedSubObject(showButton)
        Dim popupExtender As ModalPopupExtender = __BuildControlReOpenModalPopupExtender()
        parser.AddParsedSubObject(popupExtender)
        Dim popupPanel As Panel = __BuildControlReOpenPanel()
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
