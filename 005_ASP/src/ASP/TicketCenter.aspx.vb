Namespace ASP
    ''' <summary>
    ''' Ticket Center page built on TicketDesk.TicketCenter. Its content goes into the master's
    ''' SubContentPlaceHolder: a status filter panel, a category and tag filter panel, and the
    ''' TicketList user control. The inherited fields let base code read the selections and drive
    ''' the list. IRequiresSessionState gives the page read-write session access.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class ticketcenter_aspx
        Inherits TicketDesk.TicketCenter
        Implements System.Web.SessionState.IRequiresSessionState, System.Web.IHttpHandler

        ''' <summary>
        ''' Both shared fields are filled once per AppDomain by the first constructor, then reused
        ''' by every later instance.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/TicketCenter.aspx"
            If Not __initialized Then
                ' A VB upper bound of 3 gives four slots: the page, both master files and the
                ' ticket list control. The wrapped result is added to each instance in
                ' FrameworkInitialize, so all four files are registered as file dependencies of
                ' the page.
                Dim dependencies(3) As String
                dependencies(0) = "~/TicketCenter.aspx"
                dependencies(1) = "~/TicketCenter.Master"
                dependencies(2) = "~/TicketDeskMain.Master"
                dependencies(3) = "~/Controls/TicketList.ascx"
                __fileDependencies = MyBase.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds and is set on every construction, not only the first. It
            ' applies to the current request.
            MyBase.Server.ScriptTimeout = 30000000
        End Sub

        Protected ReadOnly Property Profile As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            StatusDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "StatusDropDownList"
            dropDown.AutoPostBack = True
            dropDown.Items.Add(New ListItem("Active", "Active"))
            dropDown.Items.Add(New ListItem("More Info", "More Info"))
            dropDown.Items.Add(New ListItem("Resolved", "Resolved"))
            dropDown.Items.Add(New ListItem("Closed", "Closed"))
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusPanel() As Panel
            Dim panel As New Panel()
            StatusPanel = panel
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "StatusPanel"
            Dim parser As IParserAccessor = panel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Status: "))
            parser.AddParsedSubObject(__BuildControlStatusDropDownList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCategoryDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            CategoryDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "CategoryDropDownList"
            dropDown.AutoPostBack = True
            dropDown.Items.Add(New ListItem("-", "-"))
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTagDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            TagDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me)
            dropDown.ID = "TagDropDownList"
            dropDown.AutoPostBack = True
            dropDown.Items.Add(New ListItem("-", "-"))
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTagsAndCategoriesPanel() As Panel
            Dim panel As New Panel()
            TagsAndCategoriesPanel = panel
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "TagsAndCategoriesPanel"
            Dim parser As IParserAccessor = panel
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Category: "))
            parser.AddParsedSubObject(__BuildControlCategoryDropDownList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Tag: "))
            parser.AddParsedSubObject(__BuildControlTagDropDownList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTicketList() As controls_ticketlist_ascx
            Dim list As New controls_ticketlist_ascx()
            TicketList = list
            list.InitializeAsUserControl(Me.Page)
            list.ID = "TicketList"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlStatusPanel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlTagsAndCategoriesPanel())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(__BuildControlTicketList())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ticketcenter_aspx)
            __ctrl.Theme = "TicketDeskTheme"
            __ctrl.Title = "Ticket Center"
            __ctrl.MasterPageFile = "~/TicketCenter.Master"
            Me.InitializeCulture()
            ' The key "SubContentPlaceHolder" must match the ID of a ContentPlaceHolder in the
            ' master chain. The template is instantiated only when the master builds that
            ' placeholder.
            MyBase.AddContentTemplate("SubContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
            ' Adds the shared dependency list to this instance once its tree has been built.
            MyBase.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1736240310
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
