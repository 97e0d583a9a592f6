Namespace TicketDesk.Engine.Linq
    ' The rows of the database's tables, as TicketDataDataContext reads and saves them.

    Public Class Ticket
        ''' <summary>
        ''' Zero until InsertTicket saves the row and sets it from last_insert_rowid().
        ''' </summary>
        Public Property TicketId As Integer
        Public Property Title As String
        Public Property Details As String
        Public Property Type As String
        Public Property Category As String
        ''' <summary>
        ''' Stays empty until set; TicketRules.Assign refuses while it is empty unless a priority is
        ''' picked.
        ''' </summary>
        Public Property Priority As String
        ''' <summary>
        ''' Set by TicketRules to one of its Active, MoreInfo, Resolved or Closed constants and
        ''' compared with them exactly.
        ''' </summary>
        Public Property CurrentStatus As String
        ''' <summary>
        ''' A user name, compared case-insensitively by TicketRules to grant the owner's rights.
        ''' </summary>
        Public Property Owner As String
        Public Property AssignedTo As String
        Public Property CreatedBy As String
        Public Property CreatedDate As DateTime
        Public Property LastUpdateBy As String
        Public Property LastUpdateDate As DateTime
        ''' <summary>
        ''' Comma-separated; each save rewrites the TicketTags rows from it, trimmed, with blanks
        ''' and case-insensitive repeats left out.
        ''' </summary>
        Public Property TagList As String
    End Class

    ' An entry of a ticket's history.
    Public Class TicketComment
        Public Property CommentId As Integer
        Public Property TicketId As Integer
        Public Property CommentedBy As String
        Public Property CommentedDate As DateTime
        Public Property CommentEvent As String
        Public Property Comment As String
    End Class

    Public Class TicketAttachment
        Public Property FileId As Integer
        Public Property TicketId As Integer
        Public Property FileName As String
        Public Property FileSize As Integer
        Public Property FileType As String
        Public Property UploadedBy As String
        Public Property UploadedDate As DateTime
        ''' <summary>
        ''' Filled only when inserting; rows read through TicketAttachments leave it Nothing, and
        ''' GetAttachmentContents reads it separately.
        ''' </summary>
        Public Property FileContents As Byte()
    End Class

    Public Class TicketTag
        Public Property TicketTagId As Integer
        Public Property TicketId As Integer
        Public Property TagName As String
    End Class

    ' An item of the Priorities, Categories or TicketTypes list.
    Public Class SettingListItem
        Public Property Name As String
        ''' <summary>
        ''' SaveSettingList writes 1, 2, 3 and so on in list order, and SettingList sorts by it.
        ''' </summary>
        Public Property SortOrder As Integer
    End Class
End Namespace
