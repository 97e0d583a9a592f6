Namespace ASP
    ''' <summary>
    ''' Outer site master page. It writes the XHTML document shell and a head that receives the page
    ''' title. Its form holds the header navigation (links, an admin link span and a login status)
    ''' and one MainContentPlaceHolder. Content pages or nested masters supply that content through
    ''' ContentTemplates.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class ticketdeskmain_master
        Inherits TicketDesk.TicketDeskMain

        ''' <summary>
        ''' Holds the content template for the main placeholder. It is filled from ContentTemplates
        ''' when the placeholder is built, or set directly through Template_MainContentPlaceHolder.
        ''' </summary>
        Private __Template_MainContentPlaceHolder As ITemplate
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/TicketDeskMain.Master"
            If Not __initialized Then
                __initialized = True
            End If
            ' Registers the placeholder name in lowercase. The framework checks the placeholder
            ' IDs named by content pages against this list.
            MyBase.ContentPlaceHolders.Add("maincontentplaceholder")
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

        ''' <summary>
        ''' TemplateInstance.Single means the template is instantiated once, so controls inside it
        ''' can be reached as single objects. TemplateContainer names the container type used for
        ''' binding expressions inside it.
        ''' </summary>
        <TemplateInstance(TemplateInstance.Single), TemplateContainer(GetType(TicketDesk.TicketDeskMain))>
        Public Overridable Property Template_MainContentPlaceHolder As ITemplate
            Get
                Return __Template_MainContentPlaceHolder
            End Get
            Set(ByVal value As ITemplate)
                __Template_MainContentPlaceHolder = value
            End Set
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
            Dim head As New System.Web.UI.HtmlControls.HtmlHead("head")
            head.ID = "Head1"
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(New LiteralControl("<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />"))
            Dim title As New System.Web.UI.HtmlControls.HtmlTitle()
            parser.AddParsedSubObject(title)
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLink(ByVal id As String, ByVal url As String, ByVal text As String) As HyperLink
            Dim link As New HyperLink()
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = id
            link.NavigateUrl = url
            link.Text = text
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainContentPlaceHolder() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            MainContentPlaceHolder = placeHolder
            placeHolder.TemplateControl = Me
            placeHolder.ID = "MainContentPlaceHolder"
            If MyBase.ContentTemplates IsNot Nothing Then
                __Template_MainContentPlaceHolder = CType(MyBase.ContentTemplates("MainContentPlaceHolder"), ITemplate)
            End If
            If __Template_MainContentPlaceHolder IsNot Nothing Then
                __Template_MainContentPlaceHolder.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlForm1() As System.Web.UI.HtmlControls.HtmlForm
            Dim form As New System.Web.UI.HtmlControls.HtmlForm()
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""HeaderContainer"">" & vbCrLf & "        <span class=""HeaderTitle"">TicketDesk</span>" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlLink("TicketCenterLink", "~/TicketCenter.aspx", "Ticket Center"))
            parser.AddParsedSubObject(New LiteralControl(" | "))
            parser.AddParsedSubObject(__BuildControlLink("NewTicketLink", "~/NewTicket.aspx", "New Ticket"))
            parser.AddParsedSubObject(New LiteralControl(" | "))
            parser.AddParsedSubObject(__BuildControlLink("MyAccountLink", "~/MyAccount.aspx", "My Account"))
            Dim adminContainer As New System.Web.UI.HtmlControls.HtmlGenericControl("span")
            AdminLinkContainer = adminContainer
            adminContainer.ID = "AdminLinkContainer"
            Dim adminParser As IParserAccessor = adminContainer
            adminParser.AddParsedSubObject(New LiteralControl(" | "))
            adminParser.AddParsedSubObject(__BuildControlLink("AdminLink", "~/Admin/Default.aspx", "Admin"))
            parser.AddParsedSubObject(adminContainer)
            parser.AddParsedSubObject(New LiteralControl(" | "))
            Dim status As New LoginStatus()
            status.ApplyStyleSheetSkin(Me.Page)
            status.ID = "HeaderLoginStatus"
            status.LogoutAction = LogoutAction.RedirectToLoginPage
            parser.AddParsedSubObject(status)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <div class=""MainContentContainer"">" & vbCrLf & "        "))
            parser.AddParsedSubObject(__BuildControlMainContentPlaceHolder())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ticketdeskmain_master)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlForm1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
