' Stand-in for SQL Server, written from its callers (the business layer): each command goes to
' SQLite in SQLite's dialect, one database file per database name in DataFolder, made on first use
' from the schema script "<database>.sql" that ships beside the program.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Data

    Public NotInheritable Class SqliteDataSource

        ''' <summary>
        ''' The folder that holds the database files; the program or a test sets it.
        ''' </summary>
        Public Shared Property DataFolder() As String

        Private Shared Function Open(ByVal database As String) As SqliteConnection
            Dim file As String = Path.Combine(DataFolder, database & ".db")
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Dim cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            If isNew Then
                Using cmd As New SqliteCommand(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, database & ".sql")), cn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Return cn
        End Function

        ''' <summary>
        ''' Passes the command on in SQLite's dialect: TOP n becomes LIMIT n, SCOPE_IDENTITY() the
        ''' key of the last insert; the parameters keep their names, types and values.
        ''' </summary>
        Private Shared Function Translate(ByVal cmd As SqlCommand, ByVal cn As SqliteConnection) As SqliteCommand
            Dim sql As String = Regex.Replace(cmd.CommandText, "^\s*SELECT\s+TOP\s+(\d+)\s+(.*)$", "SELECT $2 LIMIT $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim ret As New SqliteCommand(sql.Replace("SCOPE_IDENTITY()", "last_insert_rowid()"), cn)
            For Each p As SqlParameter In cmd.Parameters
                ret.Parameters.Add(New SqliteParameter(p.ParameterName, p.DbType) With {.Value = p.Value})
            Next
            Return ret
        End Function

        ''' <summary>
        ''' Adds the rows that the command selects to the table, converted to its columns' types.
        ''' </summary>
        Public Shared Sub Fill(ByVal database As String, ByVal cmd As SqlCommand, ByVal table As DataTable)
            Using cn As SqliteConnection = Open(database), sqlite As SqliteCommand = Translate(cmd, cn), reader As IDataReader = sqlite.ExecuteReader()
                While reader.Read()
                    Dim row As DataRow = table.NewRow()
                    For Each col As DataColumn In table.Columns
                        Dim value As Object = reader(col.ColumnName)
                        row(col) = If(IsDBNull(value), value, Convert.ChangeType(value, col.DataType))
                    Next
                    table.Rows.Add(row)
                End While
            End Using
        End Sub

        ''' <summary>
        ''' Runs the command and returns the first value it selects, if any.
        ''' </summary>
        Public Shared Function ExecuteScalar(ByVal database As String, ByVal cmd As SqlCommand) As Object
            Using cn As SqliteConnection = Open(database), sqlite As SqliteCommand = Translate(cmd, cn)
                Return sqlite.ExecuteScalar()
            End Using
        End Function

    End Class

End Namespace
