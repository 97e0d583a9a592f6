Namespace TicketDesk.Controls
    Public Class Attachments
        Inherits UserControl

        Protected WithEvents AttachmentsRepeater As Repeater
        Protected WithEvents TicketAttachmentsDataSource As LinqDataSource
        Protected WithEvents FileUploader As FileUpload
        Protected WithEvents UploadFile As Button
        Protected WithEvents AttachmentsUpdatePanel As UpdatePanel

        ' The ticket whose attachments these are, set by DisplayTicket.
        Public Property TicketId As Integer

        ''' <summary>
        ''' ResolveUrl turns ~ into the application path: under an application at /app, fileId 7
        ''' gives /app/Attachment.ashx?fileId=7, which the attachment handler serves.
        ''' </summary>
        Protected Function GetAttachmentLinkUrl(ByVal fileId As Integer) As String
            Return ResolveUrl("~/Attachment.ashx?fileId=" & fileId)
        End Function

        Protected Sub AttachmentsRepeater_ItemCommand(ByVal sender As Object, ByVal e As RepeaterCommandEventArgs)
            ' Only the "delete" command does anything. Its argument is the attachment's file id,
            ' and the row disappears because OnPreRender rebinds the repeater later in the same
            ' request.
            If e.CommandName = "delete" Then
                Using context As New Engine.Linq.TicketDataDataContext()
                    context.DeleteAttachment(CInt(e.CommandArgument))
                End Using
            End If
        End Sub

        Protected Sub UploadFile_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' If no file was posted, the click does nothing.
            If Not FileUploader.HasFile Then Return
            Using context As New Engine.Linq.TicketDataDataContext()
                ' The new attachment goes through the rules object instead of being inserted
                ' directly. Its size is the posted byte count and its type is the content type the
                ' browser sent, which the attachment handler later sends back.
                Engine.TicketRules.ForCurrentUser(context).AddAttachment(New Engine.Linq.TicketAttachment With {
                    .TicketId = TicketId, .FileName = FileUploader.FileName, .FileSize = FileUploader.PostedFile.ContentLength,
                    .FileType = FileUploader.PostedFile.ContentType, .FileContents = FileUploader.FileBytes})
            End Using
        End Sub

        ' Mono's LinqDataSource does not filter by the ticket: the repeater is bound here instead,
        ' after the upload and delete handlers have run.
        Protected Overrides Sub OnInit(ByVal e As EventArgs)
            MyBase.OnInit(e)
            ' Clearing DataSourceID detaches the markup's LinqDataSource, so the binding in
            ' OnPreRender is the only one.
            AttachmentsRepeater.DataSourceID = Nothing
        End Sub

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Using context As New Engine.Linq.TicketDataDataContext()
                ' ToList runs the query while the context is still open, and it does so after any
                ' delete or upload in this request, so the list is current.
                AttachmentsRepeater.DataSource = context.TicketAttachments.Where(Function(a) a.TicketId = TicketId).ToList()
                AttachmentsRepeater.DataBind()
            End Using
        End Sub
    End Class
End Namespace
