Namespace TicketDesk.Engine.Linq
    ' The pages' data class: a property per table to run LINQ queries on (each read once per
    ' context and read again after a save), and the methods that save. Values go to SQL as
    ' parameters.
    Public Class TicketDataDataContext
        Implements IDisposable

        ''' <summary>
        ''' Each load and each save opens its own connection with this string; no connection stays
        ''' open between calls.
        ''' </summary>
        Private ReadOnly connectionString As String
        ''' <summary>
        ''' Loaded rows keyed by their SELECT text, so each table and each setting list has its own
        ''' entry; every save clears all of them.
        ''' </summary>
        Private ReadOnly tables As New Dictionary(Of String, Object)

        Public Sub New()
            ' The same "TicketDesk" connection string that Database.EnsureSiteDatabase creates the
            ' file for.
            Me.New(ConfigurationManager.ConnectionStrings("TicketDesk").ConnectionString)
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        Public ReadOnly Property Tickets() As IQueryable(Of Ticket)
            Get
                ' The first access loads every ticket row into memory; later LINQ filters and
                ' sorts run on that list, not in SQL. Text keeps NULL text columns as Nothing.
                Return Table("SELECT TicketId, Title, Details, Type, Category, Priority, CurrentStatus, Owner, AssignedTo, CreatedBy, CreatedDate, LastUpdateBy, LastUpdateDate, TagList FROM Tickets",
                    Function(r) New Ticket With {.TicketId = r.GetInt32(0), .Title = Text(r, 1), .Details = Text(r, 2), .Type = Text(r, 3),
                        .Category = Text(r, 4), .Priority = Text(r, 5), .CurrentStatus = Text(r, 6), .Owner = Text(r, 7), .AssignedTo = Text(r, 8),
                        .CreatedBy = Text(r, 9), .CreatedDate = r.GetDateTime(10), .LastUpdateBy = Text(r, 11), .LastUpdateDate = r.GetDateTime(12), .TagList = Text(r, 13)})
            End Get
        End Property

        Public ReadOnly Property TicketComments() As IQueryable(Of TicketComment)
            Get
                Return Table("SELECT CommentId, TicketId, CommentedBy, CommentedDate, CommentEvent, Comment FROM TicketComments",
                    Function(r) New TicketComment With {.CommentId = r.GetInt32(0), .TicketId = r.GetInt32(1), .CommentedBy = Text(r, 2),
                        .CommentedDate = r.GetDateTime(3), .CommentEvent = Text(r, 4), .Comment = Text(r, 5)})
            End Get
        End Property

        Public ReadOnly Property TicketAttachments() As IQueryable(Of TicketAttachment)
            Get
                ' FileContents is left out so listing a ticket's attachments does not load their
                ' bytes.
                Return Table("SELECT FileId, TicketId, FileName, FileSize, FileType, UploadedBy, UploadedDate FROM TicketAttachments",
                    Function(r) New TicketAttachment With {.FileId = r.GetInt32(0), .TicketId = r.GetInt32(1), .FileName = Text(r, 2), .FileSize = r.GetInt32(3),
                        .FileType = Text(r, 4), .UploadedBy = Text(r, 5), .UploadedDate = r.GetDateTime(6)})
            End Get
        End Property

        Public ReadOnly Property TicketTags() As IQueryable(Of TicketTag)
            Get
                Return Table("SELECT TicketTagId, TicketId, TagName FROM TicketTags",
                    Function(r) New TicketTag With {.TicketTagId = r.GetInt32(0), .TicketId = r.GetInt32(1), .TagName = Text(r, 2)})
            End Get
        End Property

        ''' <summary>
        ''' Sorted by SortOrder; Priorities, Categories and TicketTypes are each cached under their
        ''' own SELECT text.
        ''' </summary>
        Public ReadOnly Property Priorities() As IQueryable(Of SettingListItem)
            Get
                Return SettingList("Priorities")
            End Get
        End Property

        Public ReadOnly Property Categories() As IQueryable(Of SettingListItem)
            Get
                Return SettingList("Categories")
            End Get
        End Property

        Public ReadOnly Property TicketTypes() As IQueryable(Of SettingListItem)
            Get
                Return SettingList("TicketTypes")
            End Get
        End Property

        ' Saves a new ticket and its tags; returns the new TicketId, also set on the ticket.
        Public Function InsertTicket(ByVal ticket As Ticket) As Integer
            Save(Sub(connection)
                     ' The thirteen values become @p0 to @p12 in this order through Run; TicketId
                     ' is left for SQLite to assign.
                     Run(connection, "INSERT INTO Tickets (Title, Details, Type, Category, Priority, CurrentStatus, Owner, AssignedTo, CreatedBy, CreatedDate, LastUpdateBy, LastUpdateDate, TagList) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12)",
                         ticket.Title, ticket.Details, ticket.Type, ticket.Category, ticket.Priority, ticket.CurrentStatus, ticket.Owner, ticket.AssignedTo,
                         ticket.CreatedBy, ticket.CreatedDate, ticket.LastUpdateBy, ticket.LastUpdateDate, ticket.TagList)
                     ' Read on the same connection inside the transaction, so it is this insert's
                     ' id; WriteTags needs it for the tag rows.
                     ticket.TicketId = CInt(Run(connection, "SELECT last_insert_rowid()"))
                     WriteTags(connection, ticket)
                 End Sub)
            Return ticket.TicketId
        End Function

        ' Saves every column of the ticket and rewrites its tags from TagList.
        Public Sub UpdateTicket(ByVal ticket As Ticket)
            Save(Sub(connection)
                     ' TicketId is passed first, so it is @p0 in the WHERE and the columns run
                     ' from @p1 to @p13; a TicketId with no row updates nothing.
                     Run(connection, "UPDATE Tickets SET Title = @p1, Details = @p2, Type = @p3, Category = @p4, Priority = @p5, CurrentStatus = @p6, Owner = @p7, AssignedTo = @p8, CreatedBy = @p9, CreatedDate = @p10, LastUpdateBy = @p11, LastUpdateDate = @p12, TagList = @p13 WHERE TicketId = @p0",
                         ticket.TicketId, ticket.Title, ticket.Details, ticket.Type, ticket.Category, ticket.Priority, ticket.CurrentStatus, ticket.Owner, ticket.AssignedTo,
                         ticket.CreatedBy, ticket.CreatedDate, ticket.LastUpdateBy, ticket.LastUpdateDate, ticket.TagList)
                     ' The tags are rewritten in the same transaction as the row, so a failure
                     ' leaves both as they were.
                     WriteTags(connection, ticket)
                 End Sub)
        End Sub

        Public Sub InsertComment(ByVal comment As TicketComment)
            Save(Sub(connection)
                     Run(connection, "INSERT INTO TicketComments (TicketId, CommentedBy, CommentedDate, CommentEvent, Comment) VALUES (@p0, @p1, @p2, @p3, @p4)",
                         comment.TicketId, comment.CommentedBy, comment.CommentedDate, comment.CommentEvent, comment.Comment)
                     ' The new id is set on the comment object only; InsertComment returns
                     ' nothing.
                     comment.CommentId = CInt(Run(connection, "SELECT last_insert_rowid()"))
                 End Sub)
        End Sub

        ' Saves a new attachment with its bytes; returns the new FileId, also set on the attachment.
        Public Function InsertAttachment(ByVal attachment As TicketAttachment) As Integer
            Save(Sub(connection)
                     Run(connection, "INSERT INTO TicketAttachments (TicketId, FileName, FileSize, FileType, UploadedBy, UploadedDate, FileContents) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                         attachment.TicketId, attachment.FileName, attachment.FileSize, attachment.FileType, attachment.UploadedBy, attachment.UploadedDate, attachment.FileContents)
                     attachment.FileId = CInt(Run(connection, "SELECT last_insert_rowid()"))
                 End Sub)
            Return attachment.FileId
        End Function

        ' The bytes of one attachment (the TicketAttachments rows leave them out).
        Public Function GetAttachmentContents(ByVal fileId As Integer) As Byte()
            Using connection As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                connection.Open()
                ' ExecuteScalar gives Nothing when no row matches and DBNull for a NULL column;
                ' TryCast turns both into Nothing. This read goes through no transaction and
                ' leaves the cache alone.
                Return TryCast(Run(connection, "SELECT FileContents FROM TicketAttachments WHERE FileId = @p0", fileId), Byte())
            End Using
        End Function

        Public Sub DeleteAttachment(ByVal fileId As Integer)
            ' No history entry is written here; the cache is cleared like after any save.
            Save(Sub(connection) Run(connection, "DELETE FROM TicketAttachments WHERE FileId = @p0", fileId))
        End Sub

        ' Replaces the list "Priorities", "Categories" or "TicketTypes" by the names, in their order.
        Public Sub SaveSettingList(ByVal listName As String, ByVal names As IList(Of String))
            Save(Sub(connection)
                     ' listName is part of the SQL text, not a parameter, so it must be one of the
                     ' three list table names.
                     Run(connection, "DELETE FROM " & listName)
                     For i As Integer = 0 To names.Count - 1
                         ' SortOrder restarts from 1 on each save: names {"Low", "High"} give the
                         ' rows (Low, 1) and (High, 2). An empty list leaves the table empty.
                         Run(connection, "INSERT INTO " & listName & " (Name, SortOrder) VALUES (@p0, @p1)", names(i), i + 1)
                     Next
                 End Sub)
        End Sub

        ''' <summary>
        ''' The context holds no open connection between calls, so there is nothing to release; it
        ''' can still be used in a Using block.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Function SettingList(ByVal listName As String) As IQueryable(Of SettingListItem)
            Return Table("SELECT Name, SortOrder FROM " & listName & " ORDER BY SortOrder",
                Function(r) New SettingListItem With {.Name = Text(r, 0), .SortOrder = r.GetInt32(1)})
        End Function

        ''' <summary>
        ''' A second read of the same SELECT returns the cached list without a query, until Save
        ''' clears the cache.
        ''' </summary>
        Private Function Table(Of T)(ByVal sql As String, ByVal read As Func(Of IDataRecord, T)) As IQueryable(Of T)
            If Not tables.ContainsKey(sql) Then
                Dim rows As New List(Of T)
                Using connection As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                    connection.Open()
                    Using command As Mono.Data.Sqlite.SqliteCommand = connection.CreateCommand()
                        command.CommandText = sql
                        Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                            While reader.Read()
                                ' read builds its object while the reader is on the current row;
                                ' the record itself must not be kept, since the reader moves on.
                                rows.Add(read(reader))
                            End While
                        End Using
                    End Using
                End Using
                ' An in-memory list as IQueryable: queries on it run as LINQ to Objects.
                tables(sql) = rows.AsQueryable()
            End If
            ' The cast holds because each SELECT text is only ever paired with one row type.
            Return DirectCast(tables(sql), IQueryable(Of T))
        End Function

        Private Shared Function Text(ByVal record As IDataRecord, ByVal i As Integer) As String
            Return If(record.IsDBNull(i), Nothing, record.GetString(i))
        End Function

        ' Runs the changes in one transaction, then lets the tables be read again.
        Private Sub Save(ByVal changes As Action(Of Mono.Data.Sqlite.SqliteConnection))
            Using connection As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                connection.Open()
                Using transaction As Mono.Data.Sqlite.SqliteTransaction = connection.BeginTransaction()
                    ' If a change throws, Commit is skipped and disposing the transaction rolls
                    ' back every change in it.
                    changes(connection)
                    transaction.Commit()
                End Using
            End Using
            ' Cleared only after a successful commit, so the next table read sees the saved rows;
            ' an exception skips this.
            tables.Clear()
        End Sub

        ' Runs one statement with the values as @p0, @p1, ...; returns the first value it gives.
        Private Shared Function Run(ByVal connection As Mono.Data.Sqlite.SqliteConnection, ByVal sql As String, ByVal ParamArray values As Object()) As Object
            Using command As Mono.Data.Sqlite.SqliteCommand = connection.CreateCommand()
                command.CommandText = sql
                For i As Integer = 0 To values.Length - 1
                    ' Nothing is sent as DBNull.Value, so the column is stored as NULL.
                    command.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
                ' For INSERT, UPDATE and DELETE the result is of no use, and callers ignore it.
                Return command.ExecuteScalar()
            End Using
        End Function

        Private Shared Sub WriteTags(ByVal connection As Mono.Data.Sqlite.SqliteConnection, ByVal ticket As Ticket)
            ' The ticket's old tags go first, so the rows always match the current TagList.
            Run(connection, "DELETE FROM TicketTags WHERE TicketId = @p0", ticket.TicketId)
            ' A Nothing TagList leaves the ticket with no tags.
            If ticket.TagList Is Nothing Then Return
            ' Example: "bug, UI,,Bug " gives "bug" and "UI": pieces are trimmed, empty ones
            ' dropped, and "Bug" is dropped as a case-insensitive repeat; Distinct keeps the first
            ' spelling.
            For Each tag As String In ticket.TagList.Split(","c).Select(Function(s) s.Trim()).Where(Function(s) s <> "").Distinct(StringComparer.OrdinalIgnoreCase)
                Run(connection, "INSERT INTO TicketTags (TicketId, TagName) VALUES (@p0, @p1)", ticket.TicketId, tag)
            Next
        End Sub
    End Class
End Namespace
