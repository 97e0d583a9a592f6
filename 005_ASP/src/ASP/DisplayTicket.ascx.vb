Imports System.Globalization

Namespace ASP
    ''' <summary>
    ''' Builds the ticket view's control tree on top of TicketDesk.Controls.DisplayTicket.
    ''' FrameworkInitialize calls __BuildControlTree, which adds a message label and TicketPanel.
    ''' Each named builder creates one child and also stores it in the matching inherited field,
    ''' such as TitleLiteral, the popup controls or HistoryRepeater. That is how base-class code
    ''' later fills in text and binds data into controls it never created.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class controls_displayticket_ascx
        Inherits TicketDesk.Controls.DisplayTicket

        ''' <summary>
        ''' Shared by every instance in the AppDomain. The first constructor sets it to True, and
        ''' later constructions skip that block.
        ''' </summary>
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            ' The base TemplateControl uses this app-relative path to resolve "~/" URLs inside
            ' this control. It is set first so it is in place before any child is built.
            MyBase.AppRelativeVirtualPath = "~/Controls/DisplayTicket.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts the current request's profile to ProfileCommon. CType throws InvalidCastException
        ''' if the profile object is of another type.
        ''' </summary>
        Protected ReadOnly Property Profile As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        ''' <summary>
        ''' Returns the HttpApplication instance that is serving the current request, read through
        ''' this control's Context.
        ''' </summary>
        Protected ReadOnly Property ApplicationInstance As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlMessageLabel() As Label
            Dim label As New Label()
            MessageLabel = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me.Page)
            label.ID = "MessageLabel"
            label.ForeColor = System.Drawing.Color.Red
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitleLiteral() As Literal
            Dim literal As New Literal()
            TitleLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "TitleLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTicketIdLiteral() As Literal
            Dim literal As New Literal()
            TicketIdLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "TicketIdLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTypeLiteral() As Literal
            Dim literal As New Literal()
            TypeLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "TypeLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlStatusLiteral() As Literal
            Dim literal As New Literal()
            StatusLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "StatusLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCategoryLiteral() As Literal
            Dim literal As New Literal()
            CategoryLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "CategoryLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlOwnerLiteral() As Literal
            Dim literal As New Literal()
            OwnerLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "OwnerLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlPriorityLiteral() As Literal
            Dim literal As New Literal()
            PriorityLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "PriorityLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAssignedToLiteral() As Literal
            Dim literal As New Literal()
            AssignedToLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "AssignedToLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCreatedByLiteral() As Literal
            Dim literal As New Literal()
            CreatedByLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "CreatedByLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCreatedDateLiteral() As Literal
            Dim literal As New Literal()
            CreatedDateLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "CreatedDateLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLastUpdateByLiteral() As Literal
            Dim literal As New Literal()
            LastUpdateByLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "LastUpdateByLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLastUpdateDateLiteral() As Literal
            Dim literal As New Literal()
            LastUpdateDateLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "LastUpdateDateLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTagsLiteral() As Literal
            Dim literal As New Literal()
            TagsLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "TagsLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDetailsLiteral() As Literal
            Dim literal As New Literal()
            DetailsLiteral = literal
            literal.TemplateControl = Me
            literal.ID = "DetailsLiteral"
            literal.Mode = LiteralMode.Encode
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAssignPopupControl() As controls_assignpopup_ascx
            Dim popup As New controls_assignpopup_ascx()
            AssignPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "AssignPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChangeOwnedByPopupControl() As controls_changeownedbypopup_ascx
            Dim popup As New controls_changeownedbypopup_ascx()
            ChangeOwnedByPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ChangeOwnedByPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlResolvePopupControl() As controls_resolvepopup_ascx
            Dim popup As New controls_resolvepopup_ascx()
            ResolvePopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ResolvePopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRequestMoreInfoPopupControl() As controls_requestmoreinfopopup_ascx
            Dim popup As New controls_requestmoreinfopopup_ascx()
            RequestMoreInfoPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "RequestMoreInfoPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCloseTicketPopupControl() As controls_closeticketpopup_ascx
            Dim popup As New controls_closeticketpopup_ascx()
            CloseTicketPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "CloseTicketPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlForceCloseTicketPopupControl() As controls_forcecloseticketpopup_ascx
            Dim popup As New controls_forcecloseticketpopup_ascx()
            ForceCloseTicketPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ForceCloseTicketPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlReOpenPopupControl() As controls_reopenpopup_ascx
            Dim popup As New controls_reopenpopup_ascx()
            ReOpenPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ReOpenPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChangeTagsPopupControl() As controls_changetagspopup_ascx
            Dim popup As New controls_changetagspopup_ascx()
            ChangeTagsPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ChangeTagsPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChangeDetailsPopupControl() As controls_changedetailspopup_ascx
            Dim popup As New controls_changedetailspopup_ascx()
            ChangeDetailsPopupControl = popup
            popup.InitializeAsUserControl(Me.Page)
            popup.ID = "ChangeDetailsPopupControl"
            Return popup
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAttachmentsControl() As controls_attachments_ascx
            Dim attachments As New controls_attachments_ascx()
            AttachmentsControl = attachments
            attachments.InitializeAsUserControl(Me.Page)
            attachments.ID = "AttachmentsControl"
            Return attachments
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As Literal
            Dim literal As New Literal()
            literal.TemplateControl = Me
            literal.ID = "CommentedByLiteral"
            literal.Mode = LiteralMode.Encode
            AddHandler literal.DataBinding, AddressOf Me.__DataBinding__control3
            Return literal
        End Function

        ''' <summary>
        ''' Runs when the repeater item is data-bound. Eval reads "CommentedBy" from the current
        ''' data item. DirectCast to String throws if that field holds a non-string value. The value
        ''' goes through SecurityManager.GetUserDisplayName before it becomes the literal's text.
        ''' </summary>
        Public Sub __DataBinding__control3(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As Literal = DirectCast(sender, Literal)
            literal.Text = Convert.ToString(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(MyBase.Eval("CommentedBy"), String)), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As Literal
            Dim literal As New Literal()
            literal.TemplateControl = Me
            literal.ID = "CommentEventLiteral"
            literal.Mode = LiteralMode.Encode
            AddHandler literal.DataBinding, AddressOf Me.__DataBinding__control4
            Return literal
        End Function

        ''' <summary>
        ''' Convert.ToString(Object, provider) turns a missing or null "CommentEvent" value into an
        ''' empty string, so the literal renders nothing instead of failing.
        ''' </summary>
        Public Sub __DataBinding__control4(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As Literal = DirectCast(sender, Literal)
            literal.Text = Convert.ToString(MyBase.Eval("CommentEvent"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As Literal
            Dim literal As New Literal()
            literal.TemplateControl = Me
            literal.ID = "CommentedDateLiteral"
            literal.Mode = LiteralMode.Encode
            AddHandler literal.DataBinding, AddressOf Me.__DataBinding__control5
            Return literal
        End Function

        ''' <summary>
        ''' Formatting uses CultureInfo.CurrentCulture, so the same stored date shows in different
        ''' ways per request culture. For example, day/month order and a 12-hour or 24-hour clock
        ''' both depend on that culture.
        ''' </summary>
        Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As Literal = DirectCast(sender, Literal)
            literal.Text = Convert.ToString(MyBase.Eval("CommentedDate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As Literal
            Dim literal As New Literal()
            literal.TemplateControl = Me
            literal.ID = "CommentLiteral"
            literal.Mode = LiteralMode.Encode
            AddHandler literal.DataBinding, AddressOf Me.__DataBinding__control6
            Return literal
        End Function

        ''' <summary>
        ''' The comment text is encoded by the literal and wrapped in a pre-wrap div. Line breaks
        ''' typed in a comment are therefore kept when shown.
        ''' </summary>
        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
            Dim literal As Literal = DirectCast(sender, Literal)
            literal.Text = Convert.ToString(MyBase.Eval("Comment"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div>" & vbCrLf & "                    <b>"))
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(New LiteralControl("</b>" & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(New LiteralControl(" - " & vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <div style=""white-space:pre-wrap;"">"))
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <hr />" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlHistoryRepeater() As Repeater
            Dim repeater As New Repeater()
            HistoryRepeater = repeater
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            repeater.SeparatorTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
            repeater.ID = "HistoryRepeater"
            Return repeater
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""Block"">" & vbCrLf & "        <div class=""BlockHeader"" style=""font-size: larger; font-weight:bold;"">" & vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlTitleLiteral())
            parser.AddParsedSubObject(New LiteralControl(" (#"))
            parser.AddParsedSubObject(__BuildControlTicketIdLiteral())
            parser.AddParsedSubObject(New LiteralControl(")" & vbCrLf & "        </div>" & vbCrLf & "        <div class=""BlockBody"">" & vbCrLf & "            <table>" & vbCrLf & "                <tr><td>Type:</td><td>"))
            parser.AddParsedSubObject(__BuildControlTypeLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td><td>Status:</td><td>"))
            parser.AddParsedSubObject(__BuildControlStatusLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "                <tr><td>Category:</td><td>"))
            parser.AddParsedSubObject(__BuildControlCategoryLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td><td>Owned by:</td><td>"))
            parser.AddParsedSubObject(__BuildControlOwnerLiteral())
            parser.AddParsedSubObject(New LiteralControl(" "))
            parser.AddParsedSubObject(__BuildControlChangeOwnedByPopupControl())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "                <tr><td>Priority:</td><td>"))
            parser.AddParsedSubObject(__BuildControlPriorityLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td><td>Assigned to:</td><td>"))
            parser.AddParsedSubObject(__BuildControlAssignedToLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "                <tr><td>Created by:</td><td>"))
            parser.AddParsedSubObject(__BuildControlCreatedByLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td><td>Created on:</td><td>"))
            parser.AddParsedSubObject(__BuildControlCreatedDateLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "                <tr><td>Last update by:</td><td>"))
            parser.AddParsedSubObject(__BuildControlLastUpdateByLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td><td>Last update on:</td><td>"))
            parser.AddParsedSubObject(__BuildControlLastUpdateDateLiteral())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "                <tr><td>Tags:</td><td colspan=""3"">"))
            parser.AddParsedSubObject(__BuildControlTagsLiteral())
            parser.AddParsedSubObject(New LiteralControl(" "))
            parser.AddParsedSubObject(__BuildControlChangeTagsPopupControl())
            parser.AddParsedSubObject(New LiteralControl("</td></tr>" & vbCrLf & "            </table>" & vbCrLf & "            <div>" & vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlAssignPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlResolvePopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlRequestMoreInfoPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlCloseTicketPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlForceCloseTicketPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            parser.AddParsedSubObject(__BuildControlReOpenPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & "            <hr />" & vbCrLf & "            Details: "))
            parser.AddParsedSubObject(__BuildControlChangeDetailsPopupControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div style=""white-space:pre-wrap;"">"))
            parser.AddParsedSubObject(__BuildControlDetailsLiteral())
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div class=""Block"">" & vbCrLf & "        <div class=""BlockHeader"">Attachments</div>" & vbCrLf & "        <div class=""BlockBody"">" & vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlAttachmentsControl())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    <div class=""Block"">" & vbCrLf & "        <div class=""BlockHeader"">History</div>" & vbCrLf & "        <div class=""BlockBody"">" & vbCrLf & "            "))
            parser.AddParsedSubObject(__BuildControlHistoryRepeater())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlTicketPanel() As Panel
            Dim panel As New Panel()
            TicketPanel = panel
            panel.TemplateControl = Me
            panel.ApplyStyleSheetSkin(Me.Page)
            panel.ID = "TicketPanel"
            __BuildControl__control8(panel)
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As controls_displayticket_ascx)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControlMessageLabel())
            parser.AddParsedSubObject(__BuildControlTicketPanel())
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        ''' <summary>
        ''' Renders by fixed index, each child followed by a CRLF. It depends on the child order set
        ''' in __BuildControlTree. A child added there without a matching line here would sit in the
        ''' tree but would not be written out.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf)
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write(vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
