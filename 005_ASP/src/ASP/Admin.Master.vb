' Builds the admin section's master page, which nests itself inside the main master page and fills
' that page's MainContentPlaceHolder with one content template. When that template is
' instantiated, __BuildControlContent2 emits a submenu table holding the home, settings and users
' links, followed by AdminContentPlaceHolder. A child page's AdminContentPlaceHolder template is
' then instantiated into that placeholder. Each builder stores its control in the matching
' base-class field before returning it, so base-class code reaches the same instances. The order
' of the AddParsedSubObject calls fixes the order of the rendered markup.
Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class admin_admin_master
        Inherits TicketDesk.Admin.Admin

        ''' <summary>
        ''' Holds the template a content page supplies for AdminContentPlaceHolder; it is filled
        ''' from ContentTemplates when the placeholder is built, or through the property below.
        ''' </summary>
        Private __Template_AdminContentPlaceHolder As System.Web.UI.ITemplate
        Private Shared __initialized As Boolean

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/Admin/Admin.Master"
            If Not __initialized Then
                __initialized = True
            End If
            ' Registers the placeholder's name so content pages that use this master can target
            ' it; the name is stored in lowercase here while the control ID uses mixed case.
            MyBase.ContentPlaceHolders.Add("admincontentplaceholder")
        End Sub

        Protected ReadOnly Property Profile() As ProfileCommon
            Get
                ' The cast throws if Context.Profile is not a ProfileCommon.
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        ''' <summary>
        ''' TemplateInstance.Single means the template is instantiated only once, so controls inside
        ''' it can be exposed as fields of the page.
        ''' </summary>
        <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single), System.Web.UI.TemplateContainer(GetType(TicketDesk.Admin.Admin))>
        Public Overridable Property Template_AdminContentPlaceHolder() As System.Web.UI.ITemplate
            Get
                Return __Template_AdminContentPlaceHolder
            End Get
            Set(ByVal value As System.Web.UI.ITemplate)
                __Template_AdminContentPlaceHolder = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAdminHomeLink() As System.Web.UI.WebControls.HyperLink
            ' The new link is stored in AdminHomeLink before setup, so base-class code sees this
            ' same instance.
            Dim link As New System.Web.UI.WebControls.HyperLink()
            AdminHomeLink = link
            link.TemplateControl = Me
            ' The skin is applied before ID, URL and text are set, so these explicit values take
            ' precedence over any skin values.
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "AdminHomeLink"
            link.NavigateUrl = "Default.aspx"
            link.Text = "Admin Home"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlSettingsLink() As System.Web.UI.WebControls.HyperLink
            Dim link As New System.Web.UI.WebControls.HyperLink()
            SettingsLink = link
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "SettingsLink"
            link.NavigateUrl = "Settings.aspx"
            link.Text = "Site Settings"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUsersLink() As System.Web.UI.WebControls.HyperLink
            Dim link As New System.Web.UI.WebControls.HyperLink()
            UsersLink = link
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "UsersLink"
            link.NavigateUrl = "UserRoles.aspx"
            link.Text = "Users & Roles"
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUsersLinkContainer() As System.Web.UI.HtmlControls.HtmlGenericControl
            ' The separator bar sits inside this span, so hiding the span with Visible = False
            ' removes the bar and the users link together.
            Dim container As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
            UsersLinkContainer = container
            container.TemplateControl = Me
            container.ID = "UsersLinkContainer"
            Dim parser As System.Web.UI.IParserAccessor = container
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl("|" & vbCrLf & "                            "))
            ' The users link is built only here, so it exists only as a child of this span.
            Dim link As System.Web.UI.WebControls.HyperLink = __BuildControlUsersLink()
            parser.AddParsedSubObject(link)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Return container
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlAdminContentPlaceHolder() As System.Web.UI.WebControls.ContentPlaceHolder
            Dim placeHolder As New System.Web.UI.WebControls.ContentPlaceHolder()
            AdminContentPlaceHolder = placeHolder
            placeHolder.TemplateControl = Me
            placeHolder.ID = "AdminContentPlaceHolder"
            ' ContentTemplates is Nothing when the page using this master supplies no content; the
            ' field then keeps any value set through the property.
            If MyBase.ContentTemplates IsNot Nothing Then
                ' The lookup uses the placeholder's ID; if the content page has no section for it,
                ' the dictionary yields Nothing and the default content below is used.
                __Template_AdminContentPlaceHolder = CType(MyBase.ContentTemplates("AdminContentPlaceHolder"), System.Web.UI.ITemplate)
            End If
            If __Template_AdminContentPlaceHolder IsNot Nothing Then
                __Template_AdminContentPlaceHolder.InstantiateIn(placeHolder)
            Else
                ' With no template, the placeholder renders only a line break and indentation.
                Dim parser As System.Web.UI.IParserAccessor = placeHolder
                parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
            End If
            Return placeHolder
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlContent2(ByVal __ctrl As System.Web.UI.Control)
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div class=""SubMenuContainer"">" & vbCrLf & "        <table style=""width: 100%"">" & vbCrLf & "            <tbody>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
            Dim homeLink As System.Web.UI.WebControls.HyperLink = __BuildControlAdminHomeLink()
            parser.AddParsedSubObject(homeLink)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        |" & vbCrLf & "                        "))
            Dim settingsHyperLink As System.Web.UI.WebControls.HyperLink = __BuildControlSettingsLink()
            parser.AddParsedSubObject(settingsHyperLink)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        "))
            Dim container As System.Web.UI.HtmlControls.HtmlGenericControl = __BuildControlUsersLinkContainer()
            parser.AddParsedSubObject(container)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </tbody>" & vbCrLf & "        </table>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim placeHolder As System.Web.UI.WebControls.ContentPlaceHolder = __BuildControlAdminContentPlaceHolder()
            parser.AddParsedSubObject(placeHolder)
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As admin_admin_master)
            ' Makes this master a content page of the main master, so the admin layout renders
            ' inside the site-wide layout.
            __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
            ' Only the main master's MainContentPlaceHolder is filled; __BuildControlContent2 runs
            ' when that master instantiates the template, not at this point.
            MyBase.AddContentTemplate("MainContentPlaceHolder", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent2)))
            Dim parser As System.Web.UI.IParserAccessor = __ctrl
            parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base initialization runs before this master's own tree is built.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
