Namespace TicketDesk
    ' ~/Attachment.ashx?fileId=N (a path registered in web.config, no file on disk): sends the
    ' attachment back with its name and type.
    Public Class AttachmentHandler
        Implements IHttpHandler

        Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
            Get
                ' True because the handler keeps nothing in fields between calls, so one instance
                ' can serve any number of requests.
                Return True
            End Get
        End Property

        Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
            Dim fileId As Integer
            ' A missing or non-numeric fileId leaves fileId at 0 because the result of TryParse is
            ' ignored, so such a request ends in the 404 below unless an attachment has id 0.
            Integer.TryParse(context.Request.QueryString("fileId"), fileId)
            Using data As New Engine.Linq.TicketDataDataContext()
                Dim attachment As Engine.Linq.TicketAttachment = data.TicketAttachments.FirstOrDefault(Function(a) a.FileId = fileId)
                If attachment Is Nothing Then Throw New HttpException(404, "The attachment could not be found.")
                ' The content type and file name stored at upload are sent back as given, and the
                ' Content-Disposition header makes the browser save the file rather than show it.
                context.Response.ContentType = attachment.FileType
                context.Response.AddHeader("Content-Disposition", "attachment; filename=""" & attachment.FileName & """")
                ' The bytes come from a separate GetAttachmentContents call instead of the entity
                ' loaded above.
                context.Response.BinaryWrite(data.GetAttachmentContents(fileId))
            End Using
        End Sub
    End Class
End Namespace
