Namespace TicketDesk.Controls
    Public Class Attachments
        Inherits System.Web.UI.UserControl

        Protected WithEvents AttachmentsRepeater As Repeater
        Protected WithEvents TicketAttachmentsDataSource As LinqDataSource
        Protected WithEvents FileUploader As FileUpload
        Protected WithEvents UploadFile As Button
        Protected WithEvents AttachmentsUpdatePanel As UpdatePanel

        Protected Function GetAttachmentLinkUrl(ByVal fileId As Integer) As String
            Return Nothing
        End Function

        Protected Sub AttachmentsRepeater_ItemCommand(ByVal sender As Object, ByVal e As RepeaterCommandEventArgs)
        End Sub

        Protected Sub UploadFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        End Sub
    End Class
End Namespace
