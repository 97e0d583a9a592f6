Namespace TicketDesk.Engine
    ' The site's profile provider (web.config names it). Mono's own SqliteProfileProvider cannot
    ' save on SQLite: it updates its Profiles table on a second connection while its first one
    ' holds the write lock, and SQLite answers "database is locked". This one keeps each value,
    ' as invariant text, in the ProfileValues table of the connection string that
    ' connectionStringName names.
    Public Class SqliteProfileProvider
        Inherits ProfileProvider

        ''' <summary>
        ''' Set once in Initialize; every later call opens a new connection with it.
        ''' </summary>
        Private connectionString As String

        ''' <summary>
        ''' Taken from the applicationName attribute; the ProfileValues queries filter only on the
        ''' user name, not on this.
        ''' </summary>
        Public Overrides Property ApplicationName() As String

        Public Overrides Sub Initialize(ByVal name As String, ByVal config As NameValueCollection)
            ' config("connectionStringName") must name a connectionStrings entry; otherwise the
            ' lookup gives Nothing and reading ConnectionString throws.
            connectionString = ConfigurationManager.ConnectionStrings(config("connectionStringName")).ConnectionString
            ApplicationName = config("applicationName")
            MyBase.Initialize(name, config)
        End Sub

        Public Overrides Function GetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyCollection) As SettingsPropertyValueCollection
            ' The user's stored text by property name; it is read in full, and the connection
            ' closed, before any value is converted.
            Dim stored As New Dictionary(Of String, String)
            Using connection As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                connection.Open()
                Using command As Mono.Data.Sqlite.SqliteCommand = connection.CreateCommand()
                    ' NULL values are skipped, so a property saved as Nothing comes back unset,
                    ' like one never saved.
                    command.CommandText = "SELECT Name, Value FROM ProfileValues WHERE Username = @Username AND Value IS NOT NULL"
                    command.Parameters.AddWithValue("@Username", context("UserName"))
                    Using reader As Mono.Data.Sqlite.SqliteDataReader = command.ExecuteReader()
                        While reader.Read()
                            ' A repeated name would keep the last row read.
                            stored(reader.GetString(0)) = reader.GetString(1)
                        End While
                    End Using
                End Using
            End Using
            Dim values As New SettingsPropertyValueCollection()
            ' Every requested property gets an entry, stored or not. Example: an Integer property
            ' stored as "42" is converted by its type's converter back to 42.
            For Each setting As SettingsProperty In collection
                Dim value As New SettingsPropertyValue(setting)
                If stored.ContainsKey(setting.Name) Then
                    value.PropertyValue = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(stored(setting.Name))
                    ' Setting PropertyValue marks the value dirty, so it is reset here; otherwise
                    ' the next save would write back what was just read.
                    value.IsDirty = False
                End If
                values.Add(value)
            Next
            Return values
        End Function

        Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyValueCollection)
            Using connection As New Mono.Data.Sqlite.SqliteConnection(connectionString)
                connection.Open()
                ' All writes run on this one connection in one transaction, so no second
                ' connection has to wait for the write lock.
                Using transaction As Mono.Data.Sqlite.SqliteTransaction = connection.BeginTransaction()
                    For Each value As SettingsPropertyValue In collection
                        ' Only changed values are written; an unchanged one keeps its row as it
                        ' is.
                        If Not value.IsDirty Then Continue For
                        Using command As Mono.Data.Sqlite.SqliteCommand = connection.CreateCommand()
                            ' INSERT OR REPLACE swaps out a row only when it clashes on a unique
                            ' constraint, so replacing a name's old value depends on ProfileValues
                            ' having one over user and name.
                            command.CommandText = "INSERT OR REPLACE INTO ProfileValues (Username, Name, Value) VALUES (@Username, @Name, @Value)"
                            command.Parameters.AddWithValue("@Username", context("UserName"))
                            command.Parameters.AddWithValue("@Name", value.Name)
                            ' Nothing is stored as NULL, which GetPropertyValues skips; other
                            ' values go through their type's converter as invariant text, so they
                            ' read back the same whatever the server's culture.
                            command.Parameters.AddWithValue("@Value", If(value.PropertyValue Is Nothing, DBNull.Value,
                                ComponentModel.TypeDescriptor.GetConverter(value.Property.PropertyType).ConvertToInvariantString(value.PropertyValue)))
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    ' Without this Commit, for example after an exception, disposing the
                    ' transaction discards every write of the save.
                    transaction.Commit()
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' Profiles are never deleted through this provider; both overloads throw
        ''' NotSupportedException.
        ''' </summary>
        Public Overrides Function DeleteProfiles(ByVal profiles As ProfileInfoCollection) As Integer
            Throw New NotSupportedException()
        End Function

        Public Overrides Function DeleteProfiles(ByVal usernames As String()) As Integer
            Throw New NotSupportedException()
        End Function

        ''' <summary>
        ''' No activity date is kept with the values, so the inactivity queries throw too.
        ''' </summary>
        Public Overrides Function DeleteInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As DateTime) As Integer
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetNumberOfInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As DateTime) As Integer
            Throw New NotSupportedException()
        End Function

        ''' <summary>
        ''' Listing and searching profiles is not supported either; each of these throws before
        ''' totalRecords is set.
        ''' </summary>
        Public Overrides Function GetAllProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
            Throw New NotSupportedException()
        End Function

        Public Overrides Function GetAllInactiveProfiles(ByVal authenticationOption As ProfileAuthenticationOption, ByVal userInactiveSinceDate As DateTime, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
            Throw New NotSupportedException()
        End Function

        Public Overrides Function FindProfilesByUserName(ByVal authenticationOption As ProfileAuthenticationOption, ByVal usernameToMatch As String, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
            Throw New NotSupportedException()
        End Function

        Public Overrides Function FindInactiveProfilesByUserName(ByVal authenticationOption As ProfileAuthenticationOption, ByVal usernameToMatch As String, ByVal userInactiveSinceDate As DateTime, ByVal pageIndex As Integer, ByVal pageSize As Integer, ByRef totalRecords As Integer) As ProfileInfoCollection
            Throw New NotSupportedException()
        End Function
    End Class
End Namespace
