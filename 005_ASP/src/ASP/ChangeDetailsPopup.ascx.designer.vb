Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_changedetailspopup_ascx
    Inherits TicketDesk.Controls.ChangeDetailsPopup

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/ChangeDetailsPopup.ascx"
        If Not __initialized Then
            __initialized = True
        End If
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
    Private Function __BuildControlScriptManagerProxy1() As ScriptManagerProxy
        Dim proxy As New ScriptManagerProxy()
        ScriptManagerProxy1 = proxy
        proxy.ID = "ScriptManagerProxy1"
        Return proxy
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlShowChangeDetailsButton() As ImageButton
        Dim showButton As New ImageButton()
        ShowChangeDetailsButton = showButton
        showButton.ApplyStyleSheetSkin(Me.Page)
        showButton.ImageUrl = "~/Controls/Images/edit.gif"
        showButton.CausesValidation = False
        showButton.ID = "ShowChangeDetailsButton"
        CType(showButton, IAttributeAccessor).SetAttribute("Text", "...")
        Return showButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeDetailsModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim extender As New AjaxControlToolkit.ModalPopupExtender()
        ChangeDetailsModalPopupExtender = extender
        extender.ApplyStyleSheetSkin(Me.Page)
        extender.BehaviorID = "changeDetailsBH"
        extender.ID = "ChangeDetailsModalPopupExtender"
        extender.TargetControlID = "ShowChangeDetailsButton"
        extender.PopupControlID = "ChangeDetailsPanel"
        extender.BackgroundCssClass = "ModalBackground"
        extender.CancelControlID = "CancelChangeDetailsButton"
        extender.DropShadow = True
        extender.PopupDragHandleControlID = "ChangeDetailsPanelHandle"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeDetailsPanelHandle() As Panel
        Dim handlePanel As New Panel()
        ChangeDetailsPanelHandle = handlePanel
        handlePanel.ApplyStyleSheetSkin(Me.Page)
        handlePanel.ID = "ChangeDetailsPanelHandle"
        CType(handlePanel, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As IParserAccessor = handlePanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Edit the details for this ticket:" & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return handlePanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlEditDetailsControl() As controls_editdetails_ascx
        Dim editDetails As New controls_editdetails_ascx()
        EditDetailsControl = editDetails
        editDetails.InitializeAsUserControl(Me.Page)
        editDetails.ID = "EditDetailsControl"
        Return editDetails
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCommentsTextBox() As TextBox
        Dim comments As New TextBox()
        CommentsTextBox = comments
        comments.ApplyStyleSheetSkin(Me.Page)
        comments.ID = "CommentsTextBox"
        comments.ValidationGroup = "DetailsChangePopup"
        comments.TextMode = TextBoxMode.MultiLine
        comments.Rows = 5
        comments.Width = New Unit(100.0, UnitType.Percentage)
        Return comments
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeDetailsButton() As Button
        Dim changeButton As New Button()
        ChangeDetailsButton = changeButton
        changeButton.ApplyStyleSheetSkin(Me.Page)
        changeButton.ID = "ChangeDetailsButton"
        changeButton.ValidationGroup = "DetailsChangePopup"
        changeButton.Text = "Change Details"
        RemoveHandler changeButton.Click, AddressOf MyBase.ChangeDetailsButton_Click
        AddHandler changeButton.Click, AddressOf MyBase.ChangeDetailsButton_Click
        Return changeButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCancelChangeDetailsButton() As Button
        Dim cancelButton As New Button()
        CancelChangeDetailsButton = cancelButton
        cancelButton.ApplyStyleSheetSkin(Me.Page)
        cancelButton.ID = "CancelChangeDetailsButton"
        cancelButton.CausesValidation = False
        cancelButton.ValidationGroup = "DetailsChangePopup"
        cancelButton.Text = "Nevermind"
        Return cancelButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeDetailsPanel() As Panel
        Dim popupPanel As New Panel()
        ChangeDetailsPanel = popupPanel
        popupPanel.ApplyStyleSheetSkin(Me.Page)
        popupPanel.ID = "ChangeDetailsPanel"
        popupPanel.CssClass = "ModalPopup"
        CType(popupPanel, IAttributeAccessor).SetAttribute("Style", "width:650px;display: none;")
        Dim parser As IParserAccessor = popupPanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Panel = __BuildControlChangeDetailsPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding: 5px;"">" & vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim editDetails As controls_editdetails_ascx = __BuildControlEditDetailsControl()
        parser.AddParsedSubObject(editDetails)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            <br />" & vbCrLf & "            Comments (optional):<br />" & vbCrLf & "            "))
        Dim comments As TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(comments)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim changeButton As Button = __BuildControlChangeDetailsButton()
        parser.AddParsedSubObject(changeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Button = __BuildControlCancelChangeDetailsButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return popupPanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_changedetailspopup_ascx)
        Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As ImageButton = __BuildControlShowChangeDetailsButton()
        parser.AddParsedSubObject(showButton)
        Dim extender As AjaxControlToolkit.ModalPopupExtender = __BuildControlChangeDetailsModalPopupExtender()
        parser.AddParsedSubObject(extender)
        Dim popupPanel As Panel = __BuildControlChangeDetailsPanel()
        parser.AddParsedSubObject(popupPanel)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
