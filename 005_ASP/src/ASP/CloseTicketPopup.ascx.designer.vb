Option Strict On
Option Explicit On

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class controls_closeticketpopup_ascx
    Inherits Global.TicketDesk.Controls.CloseTicketPopup

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/CloseTicketPopup.ascx"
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
    Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
        Get
            Return Me.Context.ApplicationInstance
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlScriptManagerProxy1() As System.Web.UI.ScriptManagerProxy
        Dim proxy As New System.Web.UI.ScriptManagerProxy()
        ScriptManagerProxy1 = proxy
        proxy.ID = "ScriptManagerProxy1"
        Return proxy
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlShowCloseTicketButton() As System.Web.UI.WebControls.Button
        Dim button As New System.Web.UI.WebControls.Button()
        ShowCloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "ShowCloseTicketButton"
        button.CausesValidation = False
        button.Text = "Close"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseTicketModalPopupExtender() As Global.AjaxControlToolkit.ModalPopupExtender
        Dim extender As New Global.AjaxControlToolkit.ModalPopupExtender()
        CloseTicketModalPopupExtender = extender
        extender.ApplyStyleSheetSkin(Me.Page)
        extender.BehaviorID = "closeTicketBH"
        extender.ID = "CloseTicketModalPopupExtender"
        extender.TargetControlID = "ShowCloseTicketButton"
        extender.PopupControlID = "CloseTicketPanel"
        extender.BackgroundCssClass = "ModalBackground"
        extender.CancelControlID = "CancelCloseTicketButton"
        extender.DropShadow = True
        extender.PopupDragHandleControlID = "CloseTicketPanelHandle"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseTicketPanelHandle() As System.Web.UI.WebControls.Panel
        Dim panel As New System.Web.UI.WebControls.Panel()
        CloseTicketPanelHandle = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "CloseTicketPanelHandle"
        DirectCast(panel, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Do you want to close the ticket?<br />" & vbCrLf & "                " & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCommentsTextBox() As System.Web.UI.WebControls.TextBox
        Dim box As New System.Web.UI.WebControls.TextBox()
        CommentsTextBox = box
        box.ApplyStyleSheetSkin(Me.Page)
        box.ValidationGroup = "CloseTicketPopup"
        box.ID = "CommentsTextBox"
        box.TextMode = System.Web.UI.WebControls.TextBoxMode.MultiLine
        box.Rows = 5
        box.Width = New System.Web.UI.WebControls.Unit(100.0R, System.Web.UI.WebControls.UnitType.Percentage)
        Return box
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseTicketButton() As System.Web.UI.WebControls.Button
        Dim button As New System.Web.UI.WebControls.Button()
        CloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "CloseTicketButton"
        button.ValidationGroup = "CloseTicketPopup"
        button.Text = "Close Ticket"
        RemoveHandler button.Click, AddressOf MyBase.CloseTicketButton_Click
        AddHandler button.Click, AddressOf MyBase.CloseTicketButton_Click
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCancelCloseTicketButton() As System.Web.UI.WebControls.Button
        Dim button As New System.Web.UI.WebControls.Button()
        CancelCloseTicketButton = button
        button.ApplyStyleSheetSkin(Me.Page)
        button.ID = "CancelCloseTicketButton"
        button.CausesValidation = False
        button.ValidationGroup = "CloseTicketPopup"
        button.Text = "Nevermind"
        Return button
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseTicketPanel() As System.Web.UI.WebControls.Panel
        Dim panel As New System.Web.UI.WebControls.Panel()
        CloseTicketPanel = panel
        panel.ApplyStyleSheetSkin(Me.Page)
        panel.ID = "CloseTicketPanel"
        panel.CssClass = "ModalPopup"
        DirectCast(panel, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As System.Web.UI.IParserAccessor = panel
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As System.Web.UI.WebControls.Panel = __BuildControlCloseTicketPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        <div style=""padding:5px;"">" & vbCrLf & "           " & vbCrLf & "            <br />" & vbCrLf & "            Comments (optional): "))
        Dim commentsBox As System.Web.UI.WebControls.TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim closeButton As System.Web.UI.WebControls.Button = __BuildControlCloseTicketButton()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim cancelButton As System.Web.UI.WebControls.Button = __BuildControlCancelCloseTicketButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return panel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controls_closeticketpopup_ascx)
        Dim proxy As System.Web.UI.ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As System.Web.UI.WebControls.Button = __BuildControlShowCloseTicketButton()
        parser.AddParsedSubObject(showButton)
        Dim extender As Global.AjaxControlToolkit.ModalPopupExtender = __BuildControlCloseTicketModalPopupExtender()
        parser.AddParsedSubObject(extender)
        Dim panel As System.Web.UI.WebControls.Panel = __BuildControlCloseTicketPanel()
        parser.AddParsedSubObject(panel)
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf)
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(3).RenderControl(__w)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
