Option Strict On
Option Explicit On


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_forcecloseticketpopup_ascx
    Inherits TicketDesk.Controls.ForceCloseTicketPopup

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Controls/ForceCloseTicketPopup.ascx"
        If Not __initialized Then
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
    Protected Overloads ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlScriptManagerProxy1() As Global.System.Web.UI.ScriptManagerProxy
        Dim proxy As Global.System.Web.UI.ScriptManagerProxy = New Global.System.Web.UI.ScriptManagerProxy()
        Me.ScriptManagerProxy1 = proxy
        proxy.ID = "ScriptManagerProxy1"
        Return proxy
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlShowForceCloseTicketButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.ShowForceCloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "ShowForceCloseTicketButton"
        button.CausesValidation = False
        button.Text = "Close (force)"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlForceCloseTicketModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim extender As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.ForceCloseTicketModalPopupExtender = extender
        extender.ApplyStyleSheetSkin(Me.Page)
        extender.BehaviorID = "forceCloseTicketBH"
        extender.ID = "ForceCloseTicketModalPopupExtender"
        extender.TargetControlID = "ShowForceCloseTicketButton"
        extender.PopupControlID = "ForceCloseTicketPanel"
        extender.BackgroundCssClass = "ModalBackground"
        extender.CancelControlID = "CancelForceCloseTicketButton"
        extender.DropShadow = True
        extender.PopupDragHandleControlID = "ForceCloseTicketPanelHandle"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlForceCloseTicketPanelHandle() As Global.System.Web.UI.WebControls.Panel
        Dim panel As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.ForceCloseTicketPanelHandle = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "ForceCloseTicketPanelHandle"
        CType(panel, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As Global.System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Do you want to close the ticket by force (the ticket is not resolved)?<br />" & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCommentsRequiredValidator() As Global.System.Web.UI.WebControls.RequiredFieldValidator
        Dim validator As Global.System.Web.UI.WebControls.RequiredFieldValidator = New Global.System.Web.UI.WebControls.RequiredFieldValidator()
        Me.CommentsRequiredValidator = validator
        validator.ApplyStyleSheetSkin(Me.Page)
        validator.ID = "CommentsRequiredValidator"
        validator.Display = Global.System.Web.UI.WebControls.ValidatorDisplay.Dynamic
        validator.ControlToValidate = "CommentsTextBox"
        validator.ValidationGroup = "ForceCloseTicketPopup"
        validator.Text = "*"
        validator.ErrorMessage = "Comments are required"
        Return validator
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCommentsTextBox() As Global.System.Web.UI.WebControls.TextBox
        Dim commentsBox As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.CommentsTextBox = commentsBox
        commentsBox.ApplyStyleSheetSkin(Me.Page)
        commentsBox.ValidationGroup = "ForceCloseTicketPopup"
        commentsBox.ID = "CommentsTextBox"
        commentsBox.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.MultiLine
        commentsBox.Rows = 5
        commentsBox.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Return commentsBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlForceCloseTicketButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.ForceCloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "ForceCloseTicketButton"
        button.ValidationGroup = "ForceCloseTicketPopup"
        button.Text = "Close By Force"
        RemoveHandler button.Click, AddressOf Me.ForceCloseTicketButton_Click
        AddHandler button.Click, AddressOf Me.ForceCloseTicketButton_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCancelForceCloseTicketButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.CancelForceCloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "CancelForceCloseTicketButton"
        button.CausesValidation = False
        button.ValidationGroup = "ForceCloseTicketPopup"
        button.Text = "Nevermind"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlForceCloseTicketPanel() As Global.System.Web.UI.WebControls.Panel
        Dim panel As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.ForceCloseTicketPanel = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "ForceCloseTicketPanel"
        panel.CssClass = "ModalPopup"
        CType(panel, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As Global.System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlForceCloseTicketPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div style=""padding: 5px;"">" & vbCrLf & "            <br />" & vbCrLf & "            Comments (required):" & vbCrLf & "            "))
        Dim validator As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlCommentsRequiredValidator()
        parser.AddParsedSubObject(validator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "            "))
        Dim commentsBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim closeButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlForceCloseTicketButton()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlCancelForceCloseTicketButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_forcecloseticketpopup_ascx)
        Dim proxy As Global.System.Web.UI.ScriptManagerProxy = Me.__BuildControlScriptManagerProxy1()
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlShowForceCloseTicketButton()
        parser.AddParsedSubObject(showButton)
        Dim extender As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlForceCloseTicketModalPopupExtender()
        parser.AddParsedSubObject(extender)
        Dim panel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlForceCloseTicketPanel()
        parser.AddParsedSubObject(panel)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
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
        Me.__BuildControlTree(Me)
    End Sub

End Class
End Namespace
