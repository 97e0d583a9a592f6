' Lists the attachments of the ticket named by the "id" query-string value and offers an upload
' form below them. A Repeater binds to a LinqDataSource filtered on that ticket. Each item's
' DataBinding handlers fill a download link, the uploader's display name, the upload date and a
' delete button whose CommandArgument is the FileId, and ItemCommand goes to the base class. The
' upload controls sit in an UpdatePanel, but the Upload button is a full-postback trigger. A
' render delegate writes the three top-level children by position.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Namespace ASP
	<System.Runtime.CompilerServices.CompilerGlobalScope()>
	Public Class controls_attachments_ascx
		Inherits TicketDesk.Controls.Attachments

		Private Shared __initialized As Boolean

		<System.Diagnostics.DebuggerNonUserCode()>
		Public Sub New()
			MyBase.AppRelativeVirtualPath = "~/Controls/Attachments.ascx"
			If Not __initialized Then
				__initialized = True
			End If
		End Sub

		Protected ReadOnly Property Profile() As ProfileCommon
			Get
				Return DirectCast(Me.Context.Profile, ProfileCommon)
			End Get
		End Property

		Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
			Get
				Return Me.Context.ApplicationInstance
			End Get
		End Property

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control3() As HyperLink
			Dim link As New HyperLink()
			' Setting TemplateControl ties the item control to this user control, which matters
			' for resolving URLs inside the repeater template.
			link.TemplateControl = Me
			link.ApplyStyleSheetSkin(Me.Page)
			link.ID = "AttachmentLink"
			' Runs each time a repeater item binds, filling the link from that item's data row.
			AddHandler link.DataBinding, AddressOf Me.__DataBinding__control3
			Return link
		End Function

		Public Sub __DataBinding__control3(ByVal sender As Object, ByVal e As EventArgs)
			Dim link As HyperLink = DirectCast(sender, HyperLink)
			' The file name is HTML-encoded before it becomes the link text, so markup characters
			' in a stored name display as text.
			link.Text = HttpUtility.HtmlEncode(Convert.ToString(MyBase.Eval("FileName"), CultureInfo.CurrentCulture))
			' FileId must come back as a boxed Integer for the DirectCast; the base class's
			' GetAttachmentLinkUrl turns it into the download address.
			link.NavigateUrl = Convert.ToString(MyBase.GetAttachmentLinkUrl(DirectCast(MyBase.Eval("FileId"), Integer)), CultureInfo.CurrentCulture)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control4() As Label
			Dim uploaderLabel As New Label()
			uploaderLabel.TemplateControl = Me
			uploaderLabel.ApplyStyleSheetSkin(Me.Page)
			uploaderLabel.ID = "AttachmentUploader"
			AddHandler uploaderLabel.DataBinding, AddressOf Me.__DataBinding__control4
			Return uploaderLabel
		End Function

		Public Sub __DataBinding__control4(ByVal sender As Object, ByVal e As EventArgs)
			Dim uploaderLabel As Label = DirectCast(sender, Label)
			' UploadedBy must be a String; SecurityManager maps that stored user name to the name
			' shown.
			uploaderLabel.Text = Convert.ToString(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(MyBase.Eval("UploadedBy"), String)), CultureInfo.CurrentCulture)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control5() As Label
			Dim dateLabel As New Label()
			dateLabel.TemplateControl = Me
			dateLabel.ApplyStyleSheetSkin(Me.Page)
			dateLabel.ID = "AttachmentUploadDate"
			AddHandler dateLabel.DataBinding, AddressOf Me.__DataBinding__control5
			Return dateLabel
		End Function

		Public Sub __DataBinding__control5(ByVal sender As Object, ByVal e As EventArgs)
			Dim dateLabel As Label = DirectCast(sender, Label)
			' The "d" format gives the current culture's short date pattern, so the same date
			' prints differently per culture.
			dateLabel.Text = Convert.ToString(DirectCast(MyBase.Eval("UploadedDate"), DateTime).ToString("d"), CultureInfo.CurrentCulture)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control6() As ImageButton
			Dim removeButton As New ImageButton()
			removeButton.TemplateControl = Me
			removeButton.ApplyStyleSheetSkin(Me.Page)
			removeButton.ID = "AttachmentRemoveButton"
			removeButton.ImageUrl = "~/Controls/Images/delete.gif"
			' A click raises the Repeater's ItemCommand with CommandName "delete"; the Repeater
			' has no built-in delete, so the base-class handler must act on it.
			removeButton.CommandName = "delete"
			removeButton.CausesValidation = False
			AddHandler removeButton.DataBinding, AddressOf Me.__DataBinding__control6
			Return removeButton
		End Function

		Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
			Dim removeButton As ImageButton = DirectCast(sender, ImageButton)
			' Carries the file's id as text, e.g. FileId 42 becomes "42", for the ItemCommand
			' handler to read back.
			removeButton.CommandArgument = Convert.ToString(MyBase.Eval("FileId"), CultureInfo.CurrentCulture)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control2(ByVal __ctrl As Control)
			Dim parser As IParserAccessor = __ctrl
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
			Dim link As HyperLink = __BuildControl__control3()
			parser.AddParsedSubObject(link)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "         -" & vbCrLf & "            "))
			Dim uploaderLabel As Label = __BuildControl__control4()
			parser.AddParsedSubObject(uploaderLabel)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "          :" & vbCrLf & "            "))
			Dim dateLabel As Label = __BuildControl__control5()
			parser.AddParsedSubObject(dateLabel)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
			Dim removeButton As ImageButton = __BuildControl__control6()
			parser.AddParsedSubObject(removeButton)
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        " & vbCrLf & "    "))
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control7(ByVal __ctrl As Control)
			Dim parser As IParserAccessor = __ctrl
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <hr />" & vbCrLf & "    "))
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAttachmentsRepeater() As Repeater
			Dim repeater As New Repeater()
			AttachmentsRepeater = repeater
			' CompiledTemplateBuilder calls the given method once per item to instantiate the
			' template.
			repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
			repeater.SeparatorTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7))
			repeater.ID = "AttachmentsRepeater"
			' Binding by DataSourceID makes the Repeater fetch from TicketAttachmentsDataSource,
			' the next child in this control, without an explicit DataBind call.
			repeater.DataSourceID = "TicketAttachmentsDataSource"
			RemoveHandler repeater.ItemCommand, AddressOf MyBase.AttachmentsRepeater_ItemCommand
			AddHandler repeater.ItemCommand, AddressOf MyBase.AttachmentsRepeater_ItemCommand
			Return repeater
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control9() As QueryStringParameter
			Dim param As New QueryStringParameter()
			param.Name = "TicketId"
			param.QueryStringField = "id"
			param.Type = TypeCode.Int32
			Return param
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control8(ByVal __ctrl As ParameterCollection)
			Dim param As QueryStringParameter = __BuildControl__control9()
			__ctrl.Add(param)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlTicketAttachmentsDataSource() As LinqDataSource
			Dim dataSource As New LinqDataSource()
			TicketAttachmentsDataSource = dataSource
			dataSource.ID = "TicketAttachmentsDataSource"
			dataSource.ContextTypeName = "TicketDesk.Engine.Linq.TicketDataDataContext"
			' Only these six columns are projected; any new Eval in the item template needs its
			' column added here.
			dataSource.Select = "new (FileId, FileName, FileSize, FileType, UploadedBy, UploadedDate)"
			dataSource.TableName = "TicketAttachments"
			' Limits rows to the ticket from the query string via the @TicketId parameter built
			' below.
			dataSource.Where = "TicketId == @TicketId"
			__BuildControl__control8(dataSource.WhereParameters)
			Return dataSource
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlFileUploader() As FileUpload
			Dim uploader As New FileUpload()
			FileUploader = uploader
			uploader.TemplateControl = Me
			uploader.ApplyStyleSheetSkin(Me.Page)
			' Fixed 300-pixel width, set as a raw style attribute.
			DirectCast(uploader, IAttributeAccessor).SetAttribute("style", "width:300px;")
			uploader.ID = "FileUploader"
			Return uploader
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlUploadFile() As Button
			Dim button As New Button()
			UploadFile = button
			button.TemplateControl = Me
			button.ApplyStyleSheetSkin(Me.Page)
			button.ID = "UploadFile"
			button.Text = "Upload"
			RemoveHandler button.Click, AddressOf MyBase.UploadFile_Click
			AddHandler button.Click, AddressOf MyBase.UploadFile_Click
			Return button
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control10(ByVal __ctrl As Control)
			Dim parser As IParserAccessor = __ctrl
			' Upload area: a rule, then a right-aligned div holding the file input and the Upload
			' button, separated by a non-breaking space.
			parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <hr />" & vbCrLf & "        <div style=""width:100%;text-align:right;"">" & vbCrLf & "        "))
			Dim uploader As FileUpload = __BuildControlFileUploader()
			parser.AddParsedSubObject(uploader)
			parser.AddParsedSubObject(New LiteralControl("&nbsp;"))
			Dim button As Button = __BuildControlUploadFile()
			parser.AddParsedSubObject(button)
			parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    "))
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control12() As PostBackTrigger
			Dim trigger As New PostBackTrigger()
			trigger.ControlID = "UploadFile"
			Return trigger
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControl__control11(ByVal __ctrl As UpdatePanelTriggerCollection)
			Dim trigger As PostBackTrigger = __BuildControl__control12()
			__ctrl.Add(trigger)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlAttachmentsUpdatePanel() As UpdatePanel
			Dim panel As New UpdatePanel()
			AttachmentsUpdatePanel = panel
			panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
			panel.ID = "AttachmentsUpdatePanel"
			__BuildControl__control11(panel.Triggers)
			Return panel
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControlTree(ByVal __ctrl As controls_attachments_ascx)
			Dim repeater As Repeater = __BuildControlAttachmentsRepeater()
			Dim parser As IParserAccessor = __ctrl
			parser.AddParsedSubObject(repeater)
			Dim dataSource As LinqDataSource = __BuildControlTicketAttachmentsDataSource()
			parser.AddParsedSubObject(dataSource)
			Dim panel As UpdatePanel = __BuildControlAttachmentsUpdatePanel()
			parser.AddParsedSubObject(panel)
			__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
		End Sub

		''' <summary>
		''' Renders exactly children 0 to 2, each followed by a line break; any other child is not
		''' rendered.
		''' </summary>
		Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
			parameterContainer.Controls(0).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(1).RenderControl(__w)
			__w.Write(vbCrLf)
			parameterContainer.Controls(2).RenderControl(__w)
			__w.Write(vbCrLf)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Protected Overrides Sub FrameworkInitialize()
			MyBase.FrameworkInitialize()
			__BuildControlTree(Me)
		End Sub
	End Class
End Namespace
