' Builds a nested master page whose own parent is ~/TicketDeskMain.Master. It fills the parent's
' MainContentPlaceHolder with a four-link menu to TicketCenter.aspx views, followed by a
' SubContentPlaceHolder that pages using this master can fill. FrameworkInitialize starts the
' build: __BuildControlTree registers __BuildControlContent1 as the template for the parent's
' placeholder. When that template is instantiated, it creates the links and the placeholder in a
' fixed order and hands rendering to __RenderContent1. __RenderContent1 reads the controls back by
' index, so the order they are added in decides which table cell or container each one lands in.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class ticketcenter_master
        Inherits TicketDesk.TicketCenterMaster

        Private __Template_SubContentPlaceHolder As ITemplate
        ''' <summary>
        ''' Shared, so the string resource is read once per AppDomain by the first instance and
        ''' reused by every later instance.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.AppRelativeVirtualPath = "~/TicketCenter.Master"
            ' Only the first construction calls ReadStringResource; FrameworkInitialize later
            ' passes the cached object to SetStringResourcePointer.
            If Not __initialized Then
                __stringResource = MyBase.ReadStringResource()
                __initialized = True
            End If
            ' Registers the sub placeholder's name so content that child pages supply for it is
            ' accepted by the base master page.
            MyBase.ContentPlaceHolders.Add("subcontentplaceholder")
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
        ''' TemplateInstance.Single means the template's controls are created once, and
        ''' TicketCenterMaster is declared as the container type for data-binding expressions inside
        ''' it.
        ''' </summary>
        <TemplateInstance(TemplateInstance.Single), TemplateContainer(GetType(TicketDesk.TicketCenterMaster))>
        Public Overridable Property Template_SubContentPlaceHolder As ITemplate
            Get
                Return __Template_SubContentPlaceHolder
            End Get
            Set(value As ITemplate)
                __Template_SubContentPlaceHolder = value
            End Set
        End Property

        ''' <summary>
        ''' Each link builder stores the new link in the inherited field before configuring it, so
        ''' code in TicketCenterMaster can reach it. The stylesheet skin is applied before the ID,
        ''' URL and text are set, so these explicit values override any skin defaults.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUnassignedTicketsMenuLink() As HyperLink
            Dim link As New HyperLink()
            UnassignedTicketsMenuLink = link
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "UnassignedTicketsMenuLink"
            ' The View query value selects the view; the other links pass assigned, status and
            ' tagsandcategories.
            link.NavigateUrl = "TicketCenter.aspx?View=unassigned"
            link.Text = "Unassigned Tickets"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAssignedTicketsMenuLink() As HyperLink
            Dim link As New HyperLink()
            AssignedTicketsMenuLink = link
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "AssignedTicketsMenuLink"
            link.NavigateUrl = "TicketCenter.aspx?View=assigned"
            link.Text = "Assigned Tickets"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusTicketsMenuLink() As HyperLink
            Dim link As New HyperLink()
            StatusTicketsMenuLink = link
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "StatusTicketsMenuLink"
            link.NavigateUrl = "TicketCenter.aspx?View=status"
            link.Text = "Tickets by Status"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTagsTicketMenuLink() As HyperLink
            Dim link As New HyperLink()
            TagsTicketMenuLink = link
            link.TemplateControl = Me
            link.ApplyStyleSheetSkin(Me.Page)
            link.ID = "TagsTicketMenuLink"
            link.NavigateUrl = "TicketCenter.aspx?View=tagsandcategories"
            link.Text = "Tags & Categories"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSubContentPlaceHolder() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            SubContentPlaceHolder = placeHolder
            placeHolder.TemplateControl = Me
            placeHolder.ID = "SubContentPlaceHolder"
            ' ContentTemplates holds templates supplied by a child page. When it is Nothing, the
            ' field keeps any template set through the property. When no template is found at all,
            ' the placeholder stays empty.
            If MyBase.ContentTemplates IsNot Nothing Then
                __Template_SubContentPlaceHolder = CType(MyBase.ContentTemplates("SubContentPlaceHolder"), ITemplate)
            End If
            If __Template_SubContentPlaceHolder IsNot Nothing Then
                __Template_SubContentPlaceHolder.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        ''' <summary>
        ''' Adds controls in a fixed order: unassigned at 0, assigned at 1, status at 2, tags at 3,
        ''' and the sub placeholder at 4. __RenderContent1 depends on exactly these indexes, so
        ''' inserting a control here shifts every later cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(__ctrl As Control)
            Dim unassignedLink As HyperLink = __BuildControlUnassignedTicketsMenuLink()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(unassignedLink)
            Dim assignedLink As HyperLink = __BuildControlAssignedTicketsMenuLink()
            parser.AddParsedSubObject(assignedLink)
            Dim statusLink As HyperLink = __BuildControlStatusTicketsMenuLink()
            parser.AddParsedSubObject(statusLink)
            Dim tagsLink As HyperLink = __BuildControlTagsTicketMenuLink()
            parser.AddParsedSubObject(tagsLink)
            Dim placeHolder As ContentPlaceHolder = __BuildControlSubContentPlaceHolder()
            parser.AddParsedSubObject(placeHolder)
            ' Replaces default child rendering with __RenderContent1, so the static table markup
            ' can be written between the controls.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        ''' <summary>
        ''' Writes a one-row table of four 25%-wide cells, with right borders on all but the last
        ''' cell, each holding one link. It then writes the SubContentContainer div around the sub
        ''' placeholder at index 4.
        ''' </summary>
        Private Sub __RenderContent1(__w As HtmlTextWriter, parameterContainer As Control)
            __w.Write(vbCrLf)
            __w.Write(vbCrLf & vbCrLf & "    <div class=""SubMenuContainer"">" & vbCrLf & "            <table style=""width: 100%"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td style=""text-align: center; width:25%; border-right: solid 1px #666666;"">" & vbCrLf & "                        ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                    <td style=""text-align: center; width: 25%; border-right: solid 1px #666666;"">" & vbCrLf & "                        ")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                    <td style=""text-align: center; width: 25%; border-right: solid 1px #666666;"">" & vbCrLf & "                        ")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                    " & vbCrLf & "                    <td style=""text-align: center; width:25%;"">" & vbCrLf & "                        ")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        </div><div class=""SubContentContainer"">" & vbCrLf & "        " & vbCrLf & "        ")
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & "    </div>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As ticketcenter_master)
            ' Setting MasterPageFile makes this a nested master; its own markup appears only
            ' through the parent's placeholder.
            __ctrl.MasterPageFile = "~/TicketDeskMain.Master"
            ' The menu and sub placeholder are not built here; they are created only when the
            ' parent instantiates this template for MainContentPlaceHolder.
            MyBase.AddContentTemplate("MainContentPlaceHolder", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            ' The only direct child of this page is a line-break literal; everything visible comes
            ' through the content template.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base initialization runs first, then the cached resource is attached, and only
            ' then is the tree built.
            MyBase.FrameworkInitialize()
            MyBase.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
