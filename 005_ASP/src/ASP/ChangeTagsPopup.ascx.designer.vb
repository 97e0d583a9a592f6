Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class controls_changetagspopup_ascx
    Inherits TicketDesk.Controls.ChangeTagsPopup

    Private Shared __initialized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/ChangeTagsPopup.ascx"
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
    Private Function __BuildControlShowChangeTagsButton() As ImageButton
        Dim showButton As New ImageButton()
        ShowChangeTagsButton = showButton
        showButton.ApplyStyleSheetSkin(Me.Page)
        showButton.ImageUrl = "~/Controls/Images/edit.gif"
        showButton.CausesValidation = False
        showButton.ID = "ShowChangeTagsButton"
        CType(showButton, IAttributeAccessor).SetAttribute("Text", "...")
        Return showButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeTagsModalPopupExtender() As AjaxControlToolkit.ModalPopupExtender
        Dim extender As New AjaxControlToolkit.ModalPopupExtender()
        ChangeTagsModalPopupExtender = extender
        extender.ApplyStyleSheetSkin(Me.Page)
        extender.BehaviorID = "changeTagsBH"
        extender.ID = "ChangeTagsModalPopupExtender"
        extender.TargetControlID = "ShowChangeTagsButton"
        extender.PopupControlID = "ChangeTagsPanel"
        extender.BackgroundCssClass = "ModalBackground"
        extender.CancelControlID = "CancelChangeTagsButton"
        extender.DropShadow = True
        extender.PopupDragHandleControlID = "ChangeTagsPanelHandle"
        Return extender
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeTagsPanelHandle() As Panel
        Dim handlePanel As New Panel()
        ChangeTagsPanelHandle = handlePanel
        handlePanel.ApplyStyleSheetSkin(Me.Page)
        handlePanel.ID = "ChangeTagsPanelHandle"
        CType(handlePanel, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As IParserAccessor = handlePanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div class=""ModalPopupHandle"">" & vbCrLf & "                        Choose the new Tags for this ticket:" & vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return handlePanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlTagPickerControl() As controls_tagpicker_ascx
        Dim picker As New controls_tagpicker_ascx()
        TagPickerControl = picker
        picker.InitializeAsUserControl(Me.Page)
        picker.ID = "TagPickerControl"
        Return picker
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCommentsTextBox() As TextBox
        Dim comments As New TextBox()
        CommentsTextBox = comments
        comments.ApplyStyleSheetSkin(Me.Page)
        comments.ID = "CommentsTextBox"
        comments.ValidationGroup = "TagsChangePopup"
        comments.TextMode = TextBoxMode.MultiLine
        comments.Rows = 5
        comments.Width = New Unit(100.0, UnitType.Percentage)
        Return comments
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeTagsButton() As Button
        Dim changeButton As New Button()
        ChangeTagsButton = changeButton
        changeButton.ApplyStyleSheetSkin(Me.Page)
        changeButton.ID = "ChangeTagsButton"
        changeButton.ValidationGroup = "TagsChangePopup"
        changeButton.Text = "Change Tags"
        RemoveHandler changeButton.Click, AddressOf MyBase.ChangeTagsButton_Click
        AddHandler changeButton.Click, AddressOf MyBase.ChangeTagsButton_Click
        Return changeButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlCancelChangeTagsButton() As Button
        Dim cancelButton As New Button()
        CancelChangeTagsButton = cancelButton
        cancelButton.ApplyStyleSheetSkin(Me.Page)
        cancelButton.ID = "CancelChangeTagsButton"
        cancelButton.CausesValidation = False
        cancelButton.ValidationGroup = "TagsChangePopup"
        cancelButton.Text = "Nevermind"
        Return cancelButton
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControlChangeTagsPanel() As Panel
        Dim popupPanel As New Panel()
        ChangeTagsPanel = popupPanel
        popupPanel.ApplyStyleSheetSkin(Me.Page)
        popupPanel.ID = "ChangeTagsPanel"
        popupPanel.CssClass = "ModalPopup"
        CType(popupPanel, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As IParserAccessor = popupPanel
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "                "))
        Dim handlePanel As Panel = __BuildControlChangeTagsPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""padding: 5px;"">" & vbCrLf & "                    <br />" & vbCrLf & "                    "))
        Dim picker As controls_tagpicker_ascx = __BuildControlTagPickerControl()
        parser.AddParsedSubObject(picker)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    <br />" & vbCrLf & "                    Comments (optional):<br />" & vbCrLf & "                    "))
        Dim comments As TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(comments)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <br />" & vbCrLf & "                    "))
        Dim changeButton As Button = __BuildControlChangeTagsButton()
        parser.AddParsedSubObject(changeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim cancelButton As Button = __BuildControlCancelChangeTagsButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return popupPanel
    End Function

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As controls_changetagspopup_ascx)
        Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As ImageButton = __BuildControlShowChangeTagsButton()
        parser.AddParsedSubObject(showButton)
        Dim extender As AjaxControlToolkit.ModalPopupExtender = __BuildControlChangeTagsModalPopupExtender()
        parser.AddParsedSubObject(extender)
        Dim popupPanel As Panel = __BuildControlChangeTagsPanel()
        parser.AddParsedSubObject(popupPanel)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & vbCrLf & "        ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "        ")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "        ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "    " & vbCrLf & vbCrLf & vbCrLf & "    " & vbCrLf)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
