Option Strict On
Option Explicit On


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_requestmoreinfopopup_ascx
    Inherits TicketDesk.Controls.RequestMoreInfoPopup

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Controls/RequestMoreInfoPopup.ascx"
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
    Private Function __BuildControlShowMoreInfoButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.ShowMoreInfoButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "ShowMoreInfoButton"
        button.CausesValidation = False
        button.Text = "Request More Info"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMoreInfoModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim extender As Global.AjaxControlToolkit.ModalPopupExtender = New Global.AjaxControlToolkit.ModalPopupExtender()
        Me.MoreInfoModalPopupExtender = extender
        extender.ApplyStyleSheetSkin(Me.Page)
        extender.BehaviorID = "moreInfoBH"
        extender.ID = "MoreInfoModalPopupExtender"
        extender.TargetControlID = "ShowMoreInfoButton"
        extender.PopupControlID = "MoreInfoPanel"
        extender.BackgroundCssClass = "ModalBackground"
        extender.CancelControlID = "CancelMoreInfoButton"
        extender.DropShadow = True
        extender.PopupDragHandleControlID = "MoreInfoPanelHandle"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMoreInfoPanelHandle() As Global.System.Web.UI.WebControls.Panel
        Dim panel As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.MoreInfoPanelHandle = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "MoreInfoPanelHandle"
        CType(panel, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As Global.System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Do you want to request more information from the owner of this ticket?<br />" & vbCrLf & "                " & vbCrLf & "            </div>" & vbCrLf & "        "))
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
        validator.ValidationGroup = "MoreInfoPopup"
        validator.Text = "*"
        validator.ErrorMessage = "Comments are required"
        Return validator
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCommentsTextBox() As Global.System.Web.UI.WebControls.TextBox
        Dim commentsBox As Global.System.Web.UI.WebControls.TextBox = New Global.System.Web.UI.WebControls.TextBox()
        Me.CommentsTextBox = commentsBox
        commentsBox.ApplyStyleSheetSkin(Me.Page)
        commentsBox.ValidationGroup = "MoreInfoPopup"
        commentsBox.ID = "CommentsTextBox"
        commentsBox.TextMode = Global.System.Web.UI.WebControls.TextBoxMode.MultiLine
        commentsBox.Rows = 5
        commentsBox.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
        Return commentsBox
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMoreInfoButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.MoreInfoButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "MoreInfoButton"
        button.ValidationGroup = "MoreInfoPopup"
        button.Text = "Request More Info"
        RemoveHandler button.Click, AddressOf Me.MoreInfoButton_Click
        AddHandler button.Click, AddressOf Me.MoreInfoButton_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCancelMoreInfoButton() As Global.System.Web.UI.WebControls.Button
        Dim button As Global.System.Web.UI.WebControls.Button = New Global.System.Web.UI.WebControls.Button()
        Me.CancelMoreInfoButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "CancelMoreInfoButton"
        button.CausesValidation = False
        button.ValidationGroup = "MoreInfoPopup"
        button.Text = "Nevermind"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlMoreInfoPanel() As Global.System.Web.UI.WebControls.Panel
        Dim panel As Global.System.Web.UI.WebControls.Panel = New Global.System.Web.UI.WebControls.Panel()
        Me.MoreInfoPanel = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "MoreInfoPanel"
        panel.CssClass = "ModalPopup"
        CType(panel, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As Global.System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlMoreInfoPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        <div style=""padding:5px;"">" & vbCrLf & "           " & vbCrLf & "           " & vbCrLf & "            <br />" & vbCrLf & "            Comments (required): "))
        Dim validator As Global.System.Web.UI.WebControls.RequiredFieldValidator = Me.__BuildControlCommentsRequiredValidator()
        parser.AddParsedSubObject(validator)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("<br />" & vbCrLf & "            "))
        Dim commentsBox As Global.System.Web.UI.WebControls.TextBox = Me.__BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim moreInfoButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlMoreInfoButton()
        parser.AddParsedSubObject(moreInfoButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlCancelMoreInfoButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_requestmoreinfopopup_ascx)
        Dim proxy As Global.System.Web.UI.ScriptManagerProxy = Me.__BuildControlScriptManagerProxy1()
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As Global.System.Web.UI.WebControls.Button = Me.__BuildControlShowMoreInfoButton()
        parser.AddParsedSubObject(showButton)
        Dim extender As Global.AjaxControlToolkit.ModalPopupExtender = Me.__BuildControlMoreInfoModalPopupExtender()
        parser.AddParsedSubObject(extender)
        Dim panel As Global.System.Web.UI.WebControls.Panel = Me.__BuildControlMoreInfoPanel()
        parser.AddParsedSubObject(panel)
        __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(3).RenderControl(__w)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub

End Class
End Namespace
