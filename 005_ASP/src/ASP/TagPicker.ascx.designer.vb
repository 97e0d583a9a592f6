Option Strict On
Option Explicit On

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class controls_tagpicker_ascx
        Inherits Global.TicketDesk.Controls.TagPicker

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Controls/TagPicker.ascx"
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile() As Global.ProfileCommon
            Get
                Return CType(Me.Context.Profile, Global.ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As Global.System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManagerProxy1() As Global.System.Web.UI.ScriptManagerProxy
            Dim proxy As New Global.System.Web.UI.ScriptManagerProxy()
            ScriptManagerProxy1 = proxy
            proxy.ID = "ScriptManagerProxy1"
            Return proxy
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTagsTextBox() As Global.System.Web.UI.WebControls.TextBox
            Dim textBox As New Global.System.Web.UI.WebControls.TextBox()
            TagsTextBox = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me.Page)
            textBox.Width = New Global.System.Web.UI.WebControls.Unit(100.0R, Global.System.Web.UI.WebControls.UnitType.Percentage)
            DirectCast(textBox, Global.System.Web.UI.IAttributeAccessor).SetAttribute("autocomplete", "off")
            textBox.ID = "TagsTextBox"
            Return textBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlautoComplete1() As Global.AjaxControlToolkit.AutoCompleteExtender
            Dim extender As New Global.AjaxControlToolkit.AutoCompleteExtender()
            autoComplete1 = extender
            extender.TemplateControl = Me
            extender.ApplyStyleSheetSkin(Me.Page)
            extender.BehaviorID = "AutoCompleteTags"
            extender.ID = "autoComplete1"
            extender.TargetControlID = "TagsTextBox"
            extender.ServicePath = "~/Services/TagsAutoComplete.asmx"
            extender.ServiceMethod = "GetTagCompletionList"
            extender.MinimumPrefixLength = 2
            extender.CompletionInterval = 1000
            extender.EnableCaching = True
            extender.CompletionSetCount = 10
            extender.FirstRowSelected = True
            extender.DelimiterCharacters = ""
            extender.Animations = vbCrLf &
                "                    <OnShow>" & vbCrLf &
                "                        <Sequence>" & vbCrLf &
                "                            " & vbCrLf &
                "                            <OpacityAction Opacity=""0"" />" & vbCrLf &
                "                            <HideAction Visible=""true"" />" & vbCrLf &
                "                            " & vbCrLf &
                "                           " & vbCrLf &
                "                            " & vbCrLf &
                "                            " & vbCrLf &
                "                            <Parallel Duration="".3"">" & vbCrLf &
                "                                <FadeIn />" & vbCrLf &
                "                                </Parallel>" & vbCrLf &
                "                        </Sequence>" & vbCrLf &
                "                    </OnShow>" & vbCrLf &
                "                    <OnHide>" & vbCrLf &
                "                        " & vbCrLf &
                "                        <Parallel Duration="".3"">" & vbCrLf &
                "                            <FadeOut />" & vbCrLf &
                "                           </Parallel>" & vbCrLf &
                "                    </OnHide>" & vbCrLf &
                "            "
            Return extender
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        Tags: (separate tags with a comma)<br />" & vbCrLf & "        "))
            Dim textBox As Global.System.Web.UI.WebControls.TextBox = __BuildControlTagsTextBox()
            parser.AddParsedSubObject(textBox)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "        "))
            Dim extender As Global.AjaxControlToolkit.AutoCompleteExtender = __BuildControlautoComplete1()
            parser.AddParsedSubObject(extender)
            parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTagsPanel() As Global.System.Web.UI.UpdatePanel
            Dim panel As New Global.System.Web.UI.UpdatePanel()
            TagsPanel = panel
            panel.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control2))
            panel.ID = "TagsPanel"
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As controls_tagpicker_ascx)
            Dim proxy As Global.System.Web.UI.ScriptManagerProxy = __BuildControlScriptManagerProxy1()
            Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(proxy)
            Dim panel As Global.System.Web.UI.UpdatePanel = __BuildControlTagsPanel()
            parser.AddParsedSubObject(panel)
            __ctrl.SetRenderMethodDelegate(New Global.System.Web.UI.RenderMethod(AddressOf __Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As Global.System.Web.UI.HtmlTextWriter, ByVal parameterContainer As Global.System.Web.UI.Control)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
