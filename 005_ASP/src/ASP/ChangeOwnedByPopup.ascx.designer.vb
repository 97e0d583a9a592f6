Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports AjaxControlToolkit

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class controls_changeownedbypopup_ascx
    Inherits TicketDesk.Controls.ChangeOwnedByPopup

    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.AppRelativeVirtualPath = "~/Controls/ChangeOwnedByPopup.ascx"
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
    Private Function __BuildControlShowChangeOwnedByButton() As ImageButton
        Dim ctrl As ImageButton = New ImageButton()
        ShowChangeOwnedByButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ImageUrl = "~/Controls/Images/edit.gif"
        ctrl.CausesValidation = False
        ctrl.ID = "ShowChangeOwnedByButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Text", "...")
        RemoveHandler ctrl.Click, AddressOf MyBase.ShowChangeOwnedByButton_Click
        AddHandler ctrl.Click, AddressOf MyBase.ShowChangeOwnedByButton_Click
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlHiddenShowChangeOwnedByButton() As Button
        Dim ctrl As Button = New Button()
        HiddenShowChangeOwnedByButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "HiddenShowChangeOwnedByButton"
        ctrl.CausesValidation = False
        ctrl.Text = "ChangeOwnedBy"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChangeOwnedByModalPopupExtender() As ModalPopupExtender
        Dim ctrl As ModalPopupExtender = New ModalPopupExtender()
        ChangeOwnedByModalPopupExtender = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.BehaviorID = "changeOwnedByBH"
        ctrl.ID = "ChangeOwnedByModalPopupExtender"
        ctrl.TargetControlID = "HiddenShowChangeOwnedByButton"
        ctrl.PopupControlID = "ChangeOwnedByPanel"
        ctrl.BackgroundCssClass = "ModalBackground"
        ctrl.CancelControlID = "CancelChangeOwnedByButton"
        ctrl.DropShadow = True
        ctrl.PopupDragHandleControlID = "ChangeOwnedByPanelHandle"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChangeOwnedByPanelHandle() As Panel
        Dim ctrl As Panel = New Panel()
        ChangeOwnedByPanelHandle = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ChangeOwnedByPanelHandle"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "cursor: move; border-bottom: solid 1px #A0A0A0;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""ModalPopupHandle"">" & vbCrLf & "                Change owner of the ticket:" & vbCrLf & "            </div>" & vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChangeOwnedByDropDownList() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        ChangeOwnedByDropDownList = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.Width = New Unit(200.0R, UnitType.Pixel)
        ctrl.ValidationGroup = "ChangeOwnedByPopup"
        ctrl.ID = "ChangeOwnedByDropDownList"
        ctrl.AppendDataBoundItems = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCompareValidator3() As CompareValidator
        Dim ctrl As CompareValidator = New CompareValidator()
        CompareValidator3 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ValidationGroup = "ChangeOwnedByPopup"
        ctrl.ID = "CompareValidator3"
        ctrl.ControlToValidate = "ChangeOwnedByDropDownList"
        ctrl.Display = ValidatorDisplay.Dynamic
        ctrl.ErrorMessage = "Please select a valid user for this ticket."
        ctrl.Operator = ValidationCompareOperator.NotEqual
        ctrl.ValueToCompare = "-"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("*"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlListSearchExtender1() As ListSearchExtender
        Dim ctrl As ListSearchExtender = New ListSearchExtender()
        ListSearchExtender1 = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ListSearchExtender1"
        ctrl.PromptCssClass = "ListSearch"
        ctrl.TargetControlID = "ChangeOwnedByDropDownList"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCommentsTextBox() As TextBox
        Dim ctrl As TextBox = New TextBox()
        CommentsTextBox = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "CommentsTextBox"
        ctrl.ValidationGroup = "ChangeOwnedByPopup"
        ctrl.TextMode = TextBoxMode.MultiLine
        ctrl.Rows = 5
        ctrl.Width = New Unit(100.0R, UnitType.Percentage)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChangeOwnedByButton() As Button
        Dim ctrl As Button = New Button()
        ChangeOwnedByButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ChangeOwnedByButton"
        ctrl.ValidationGroup = "ChangeOwnedByPopup"
        ctrl.Text = "Change Owner"
        RemoveHandler ctrl.Click, AddressOf MyBase.ChangeOwnedByButton_Click
        AddHandler ctrl.Click, AddressOf MyBase.ChangeOwnedByButton_Click
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlCancelChangeOwnedByButton() As Button
        Dim ctrl As Button = New Button()
        CancelChangeOwnedByButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "CancelChangeOwnedByButton"
        ctrl.CausesValidation = False
        ctrl.ValidationGroup = "ChangeOwnedByPopup"
        ctrl.Text = "Nevermind"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlChangeOwnedByPanel() As Panel
        Dim ctrl As Panel = New Panel()
        ChangeOwnedByPanel = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "ChangeOwnedByPanel"
        ctrl.CssClass = "ModalPopup"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div style=""border: solid 1px #A0A0A0;"">" & vbCrLf & "        "))
        Dim handlePanel As Panel = __BuildControlChangeOwnedByPanelHandle()
        parser.AddParsedSubObject(handlePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div style=""padding:5px;"">" & vbCrLf & "           " & vbCrLf & "           <br />" & vbCrLf & "            "))
        Dim ownerList As DropDownList = __BuildControlChangeOwnedByDropDownList()
        parser.AddParsedSubObject(ownerList)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim ownerValidator As CompareValidator = __BuildControlCompareValidator3()
        parser.AddParsedSubObject(ownerValidator)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim searchExtender As ListSearchExtender = __BuildControlListSearchExtender1()
        parser.AddParsedSubObject(searchExtender)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <br /><br />" & vbCrLf & "            Comments (optional):<br />" & vbCrLf & "            "))
        Dim commentsBox As TextBox = __BuildControlCommentsTextBox()
        parser.AddParsedSubObject(commentsBox)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            <br />" & vbCrLf & "            "))
        Dim submitButton As Button = __BuildControlChangeOwnedByButton()
        parser.AddParsedSubObject(submitButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim cancelButton As Button = __BuildControlCancelChangeOwnedByButton()
        parser.AddParsedSubObject(cancelButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controls_changeownedbypopup_ascx)
        Dim proxy As ScriptManagerProxy = __BuildControlScriptManagerProxy1()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(proxy)
        Dim showButton As ImageButton = __BuildControlShowChangeOwnedByButton()
        parser.AddParsedSubObject(showButton)
        Dim hiddenButton As Button = __BuildControlHiddenShowChangeOwnedByButton()
        parser.AddParsedSubObject(hiddenButton)
        Dim popupExtender As ModalPopupExtender = __BuildControlChangeOwnedByModalPopupExtender()
        parser.AddParsedSubObject(popupExtender)
        Dim popupPanel As Panel = __BuildControlChangeOwnedByPanel()
        parser.AddParsedSubObject(popupPanel)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf)
        parameterContainer.Controls(4).RenderControl(__w)
        __w.Write(vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        MyBase.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
