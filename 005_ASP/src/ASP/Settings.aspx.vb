' Serves the admin site-settings page under the admin master page and theme, supplying one content
' template for AdminContentPlaceHolder that holds a ScriptManager and then an accordion with three
' panes. Each pane pairs a header template, a plain anchor caption, with a content template
' holding one editor user control: priorities, categories and ticket types, in that order. The
' first construction records the page's source-file dependencies in a shared field, and
' FrameworkInitialize attaches that field to every instance. The content renders through
' __RenderContent2, which writes the static text itself and renders the two child controls by
' position.
Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_settings_aspx
        Inherits TicketDesk.Admin.Settings
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Shared by all instances; it is computed once on first construction and reused by
        ''' FrameworkInitialize on every later instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Admin/Settings.aspx"
            If Not __initialized Then
                ' dependencies(5) gives six slots, 0 to 5: this page, both master pages in the
                ' nesting chain, and the three editor controls.
                Dim dependencies(5) As String
                dependencies(0) = "~/Admin/Settings.aspx"
                dependencies(1) = "~/Admin/Admin.Master"
                dependencies(2) = "~/TicketDeskMain.Master"
                dependencies(3) = "~/Admin/Controls/TicketTypesEditor.ascx"
                dependencies(4) = "~/Admin/Controls/TicketCategoriesEditor.ascx"
                dependencies(5) = "~/Admin/Controls/TicketPrioritiesEditor.ascx"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            MyBase.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile() As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As System.Web.UI.ScriptManager
            ' The accordion is an ASP.NET AJAX control and needs a ScriptManager on the page; the
            ' manager is added ahead of the accordion in the content.
            Dim manager As New System.Web.UI.ScriptManager()
            ScriptManager1 = manager
            manager.TemplateControl = Me
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <a href="""" style=""text-decoration: none;"">Priorities</a>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTicketPrioritiesEditor1() As admin_controls_ticketprioritieseditor_ascx
            Dim editor As New admin_controls_ticketprioritieseditor_ascx()
            TicketPrioritiesEditor1 = editor
            ' Ties the user control to this page before its ID is set and before it is added to
            ' the pane's content.
            editor.InitializeAsUserControl(Me.Page)
            editor.ID = "TicketPrioritiesEditor1"
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            ' Content template of the first pane: whitespace, the priorities editor, then
            ' whitespace.
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim editor As admin_controls_ticketprioritieseditor_ascx = __BuildControlTicketPrioritiesEditor1()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAccordionPane1() As AjaxControlToolkit.AccordionPane
            Dim pane As New AjaxControlToolkit.AccordionPane()
            AccordionPane1 = pane
            ' The skin comes from this page's theme; it is applied before Header, Content and ID
            ' are assigned, so those later assignments take effect.
            pane.ApplyStyleSheetSkin(Me)
            ' Header and Content receive template builders that call the methods above when the
            ' accordion instantiates the pane, so the editor is created at that time, not here.
            pane.Header = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control3))
            pane.Content = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control4))
            pane.ID = "AccordionPane1"
            Return pane
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <a href="""" style=""text-decoration: none;"">Categories</a>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTicketCategoriesEditor1() As admin_controls_ticketcategorieseditor_ascx
            Dim editor As New admin_controls_ticketcategorieseditor_ascx()
            TicketCategoriesEditor1 = editor
            editor.InitializeAsUserControl(Me.Page)
            editor.ID = "TicketCategoriesEditor1"
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim editor As admin_controls_ticketcategorieseditor_ascx = __BuildControlTicketCategoriesEditor1()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAccordionPane2() As AjaxControlToolkit.AccordionPane
            Dim pane As New AjaxControlToolkit.AccordionPane()
            AccordionPane2 = pane
            pane.ApplyStyleSheetSkin(Me)
            pane.Header = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control5))
            pane.Content = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control6))
            pane.ID = "AccordionPane2"
            Return pane
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    <a href="""" style=""text-decoration: none;"">Ticket Types</a>" & vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlTicketTypesEditor1() As admin_controls_tickettypeseditor_ascx
            Dim editor As New admin_controls_tickettypeseditor_ascx()
            TicketTypesEditor1 = editor
            editor.InitializeAsUserControl(Me.Page)
            editor.ID = "TicketTypesEditor1"
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
            Dim editor As admin_controls_tickettypeseditor_ascx = __BuildControlTicketTypesEditor1()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAccordionPane3() As AjaxControlToolkit.AccordionPane
            Dim pane As New AjaxControlToolkit.AccordionPane()
            AccordionPane3 = pane
            pane.ApplyStyleSheetSkin(Me)
            pane.Header = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control7))
            pane.Content = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControl__control8))
            pane.ID = "AccordionPane3"
            Return pane
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As AjaxControlToolkit.AccordionPaneCollection)
            ' Panes are added at indexes 0, 1 and 2, so SelectedIndex = 0 on the accordion opens
            ' the priorities pane first.
            Dim firstPane As AjaxControlToolkit.AccordionPane = __BuildControlAccordionPane1()
            __ctrl.Add(firstPane)
            Dim secondPane As AjaxControlToolkit.AccordionPane = __BuildControlAccordionPane2()
            __ctrl.Add(secondPane)
            Dim thirdPane As AjaxControlToolkit.AccordionPane = __BuildControlAccordionPane3()
            __ctrl.Add(thirdPane)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSettingsAccordion() As AjaxControlToolkit.Accordion
            Dim accordion As New AjaxControlToolkit.Accordion()
            SettingsAccordion = accordion
            accordion.TemplateControl = Me
            ' The skin is applied before the explicit settings below, so those settings override
            ' any skin values.
            accordion.ApplyStyleSheetSkin(Me)
            accordion.ID = "SettingsAccordion"
            accordion.SelectedIndex = 0
            accordion.CssClass = "Block"
            accordion.HeaderCssClass = "BlockHeader"
            accordion.HeaderSelectedCssClass = "BlockHeader"
            accordion.ContentCssClass = "BlockBody"
            accordion.FadeTransitions = False
            accordion.FramesPerSecond = 40
            ' At 40 frames per second over 250 ms, each pane switch animates in about 10 frames.
            accordion.TransitionDuration = 250
            ' With AutoSize.None the accordion takes the height of whichever pane is open, so it
            ' grows and shrinks as panes switch.
            accordion.AutoSize = AjaxControlToolkit.AutoSize.None
            ' Clicking the open pane's header does not close it, so one pane always stays open.
            accordion.RequireOpenedPane = True
            ' Header clicks switch panes on the client and do not post the page back.
            accordion.SuppressHeaderPostbacks = True
            ' Panes are filled after all of the accordion's own settings are applied.
            __BuildControl__control2(accordion.Panes)
            Return accordion
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
            ' The ScriptManager is added at index 0 and the accordion at index 1; __RenderContent2
            ' depends on exactly this order.
            Dim manager As System.Web.UI.ScriptManager = __BuildControlScriptManager1()
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(manager)
            Dim accordion As AjaxControlToolkit.Accordion = __BuildControlSettingsAccordion()
            parser.AddParsedSubObject(accordion)
            ' With a render delegate set, the container renders through __RenderContent2 instead
            ' of walking its children.
            __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderContent2))
        End Sub

        ''' <summary>
        ''' Writes the static text directly instead of keeping it as literal controls; inserting
        ''' another child before the ScriptManager or accordion in __BuildControlContent2 would
        ''' shift which controls Controls(0) and Controls(1) render.
        ''' </summary>
        Private Sub __RenderContent2(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
            __w.Write(vbCrLf & "    ")
            ' The non-breaking space and line break appear above the ScriptManager and the
            ' accordion.
            __w.Write(vbCrLf & "    &nbsp;<br />" & vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_settings_aspx)
            ' The theme named here supplies the skins used by ApplyStyleSheetSkin above, and the
            ' master file selects the admin master, which looks up this page's content template.
            __ctrl.Theme = "TicketDeskTheme"
            __ctrl.MasterPageFile = "~/Admin/Admin.Master"
            __ctrl.Title = "TicketDesk Site Settings"
            Me.InitializeCulture()
            ' Registered under the exact ID the admin master passes to ContentTemplates, so both
            ' names must stay identical or the settings content will not appear.
            MyBase.AddContentTemplate("AdminContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            ' Attaches the shared list built on first construction, tying this page to the six
            ' files recorded there.
            MyBase.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 151747498
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
