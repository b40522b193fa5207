' Stand-in for the Pervasive client (Pervasive.Data.SqlClient), which is not served: the database
' named in the connection string ("Database Name") is a SQLite file, and the SQL goes to SQLite.
Namespace Pervasive.Data.SqlClient

    Public Class PsqlConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Inner As SQLiteConnection

        Public Sub Open()
            Dim b As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Inner = New SQLiteConnection(New SQLiteConnectionStringBuilder With {.DataSource = b("Database Name"), .FailIfMissing = True}.ToString)
            Inner.Open()
            ' The engine's dictionary of views and procedures (SQLite has no procedures).
            Using c As New SQLiteCommand("CREATE TEMP VIEW ""X$View"" AS SELECT name AS ""Xv$Name"" FROM main.sqlite_master WHERE type='view';" &
                                         "CREATE TEMP VIEW ""X$Proc"" AS SELECT NULL AS ""Xp$Name"" WHERE 0", Inner)
                c.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub Close()
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub
    End Class

End Namespace
