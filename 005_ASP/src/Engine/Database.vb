Namespace TicketDesk.Engine
    ' Creates the site's SQLite database from the schema embedded in App.dll.
    Public NotInheritable Class Database

        Private Sub New()
        End Sub

        ' Creates the database file and its tables when the file is missing or has no tables.
        ' Returns whether it did.
        Public Shared Function EnsureCreated(ByVal connectionString As String) As Boolean
            Dim resolved As String = ResolveDataDirectory(connectionString)
            Dim builder As New System.Data.Common.DbConnectionStringBuilder()
            builder.ConnectionString = resolved
            Dim dataSource As String = CStr(builder("Data Source"))
            Dim folder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(dataSource))
            IO.Directory.CreateDirectory(folder)
            Using connection As New Mono.Data.Sqlite.SqliteConnection(resolved)
                connection.Open()
                Using command As Mono.Data.Sqlite.SqliteCommand = connection.CreateCommand()
                    command.CommandText = "SELECT COUNT(*) FROM sqlite_master WHERE type = 'table'"
                    If CLng(command.ExecuteScalar()) > 0 Then Return False
                    Using reader As New IO.StreamReader(GetType(Database).Assembly.GetManifestResourceStream("Schema.sql"))
                        command.CommandText = reader.ReadToEnd()
                    End Using
                    command.ExecuteNonQuery()
                End Using
            End Using
            Return True
        End Function

        ' On the site's first start: creates the database named by the "TicketDesk" connection string,
        ' then the three roles and the administrator account that appSettings names.
        Public Shared Sub EnsureSiteDatabase()
            If Not EnsureCreated(ConfigurationManager.ConnectionStrings("TicketDesk").ConnectionString) Then Return
            For Each role As String In New String() {SecurityManager.TicketSubmittersRoleName, SecurityManager.HelpDeskStaffRoleName, SecurityManager.AdministrativeRoleName}
                Roles.CreateRole(role)
            Next
            Dim adminName As String = ConfigurationManager.AppSettings("AdminUserName")
            Membership.CreateUser(adminName, ConfigurationManager.AppSettings("AdminPassword"), adminName & "@localhost", "Administrator?", "admin", True, Nothing)
            Roles.AddUserToRole(adminName, SecurityManager.AdministrativeRoleName)
        End Sub

        ' Puts the application's data folder in place of |DataDirectory|.
        Friend Shared Function ResolveDataDirectory(ByVal connectionString As String) As String
            Dim dataDirectory As String = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
            If dataDirectory Is Nothing Then dataDirectory = AppDomain.CurrentDomain.BaseDirectory
            Return connectionString.Replace("|DataDirectory|", dataDirectory.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar)
        End Function
    End Class
End Namespace
