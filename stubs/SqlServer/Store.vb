' Stand-in for SQL Server: one SQLite file per database in the data folder, plus master.
Imports System.IO
Imports Microsoft.Data.Sqlite

Public Module Store
  Public DataDir As String
  Private ReadOnly CreateLock As New Object

  Private Function FilePath(name As String) As String
    Return Path.Combine(DataDir, name & ".sqlite")
  End Function

  ''' <summary>All database names, master first.</summary>
  Public Function AllDbs() As List(Of String)
    Dim r = Directory.GetFiles(DataDir, "*.sqlite").Select(Function(f) Path.GetFileNameWithoutExtension(f)).
      Where(Function(n) Not n.Equals("master", StringComparison.OrdinalIgnoreCase)).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList()
    r.Insert(0, "master")
    Return r
  End Function

  ''' <summary>The stored spelling of a database name, or Nothing when it does not exist.</summary>
  Public Function Find(name As String) As String
    Return AllDbs().FirstOrDefault(Function(n) n.Equals(name, StringComparison.OrdinalIgnoreCase))
  End Function

  ''' <summary>Creates the database file; False when it exists already.</summary>
  Public Function Create(name As String) As Boolean
    SyncLock CreateLock
      If File.Exists(FilePath(name)) OrElse (name <> "master" AndAlso Find(name) IsNot Nothing) Then Return False
      Using c As New SqliteConnection("Data Source=" & FilePath(name) & ";Pooling=False")
        c.Open()
        Exec(c, "PRAGMA journal_mode=WAL")
        Exec(c, "CREATE TABLE IF NOT EXISTS __procs (name TEXT COLLATE NOCASE PRIMARY KEY, type TEXT, body TEXT)")
      End Using
      Return True
    End SyncLock
  End Function

  Public Sub Drop(name As String)
    For Each suffix In {"", "-wal", "-shm"}
      File.Delete(FilePath(name) & suffix)
    Next
  End Sub

  Public Sub Exec(c As SqliteConnection, sql As String)
    Using cmd = c.CreateCommand()
      cmd.CommandText = sql
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Public Function CompareCI(a As String, b As String) As Integer
    Return String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase)
  End Function

  ''' <summary>'[dbo].[X]' becomes 'X', '[admin].[X]' becomes 'admin.X'.</summary>
  Public Function NormName(s As String) As String
    If s Is Nothing Then Return Nothing
    Dim parts = s.Split("."c).Select(Function(p) p.Trim().TrimStart("["c).TrimEnd("]"c)).ToList()
    Dim name = parts.Last()
    Dim schema = If(parts.Count > 1, parts(parts.Count - 2), "dbo")
    Return If(schema = "" OrElse schema.Equals("dbo", StringComparison.OrdinalIgnoreCase), name, schema & "." & name)
  End Function

  ''' <summary>
  ''' schema_id is 1 for every object, including those outside dbo. SQL Server gives each schema its
  ''' own id.
  ''' </summary>
  Private Const Objects As String =
    "CREATE TEMP VIEW [sys.objects] AS " &
    "SELECT CASE WHEN instr(name,'.')>0 THEN substr(name,instr(name,'.')+1) ELSE name END COLLATE CI AS name, rowid AS object_id, " &
    "CASE type WHEN 'table' THEN 'U' ELSE 'V' END AS type, CASE type WHEN 'table' THEN 'USER_TABLE' ELSE 'VIEW' END AS type_desc, " &
    "CASE WHEN instr(name,'.')>0 THEN substr(name,1,instr(name,'.')-1) ELSE 'dbo' END COLLATE CI AS schema_name, " &
    "1 AS schema_id, 0 AS parent_object_id, 0 AS is_ms_shipped, name COLLATE CI AS fullname " &
    "FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\_%' ESCAPE '\' AND substr(name,1,2)<>'__' " &
    "UNION ALL SELECT CASE WHEN instr(name,'.')>0 THEN substr(name,instr(name,'.')+1) ELSE name END COLLATE CI, 1000000+rowid, type, " &
    "CASE type WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'SQL_SCALAR_FUNCTION' END, " &
    "CASE WHEN instr(name,'.')>0 THEN substr(name,1,instr(name,'.')-1) ELSE 'dbo' END COLLATE CI, 1, 0, 0, name COLLATE CI FROM main.__procs"

  ''' <summary>Opens a database with the collation, functions and catalog views the translator uses.</summary>
  Public Function Open(name As String) As SqliteConnection
    Dim c As New SqliteConnection("Data Source=" & FilePath(name) & ";Mode=ReadWrite;Pooling=False")
    c.Open()
    c.CreateCollation("CI", AddressOf CompareCI)
    c.CreateFunction("__normname", Function(s As String) NormName(s))
    Exec(c, "PRAGMA busy_timeout=10000")
    Exec(c, Objects)
    Dim q = "'" & name.Replace("'", "''") & "'"
    Exec(c, "CREATE TEMP VIEW [sys.tables] AS SELECT * FROM [sys.objects] WHERE type='U'")
    Exec(c, "CREATE TEMP VIEW [sys.views] AS SELECT * FROM [sys.objects] WHERE type='V'")
    Exec(c, "CREATE TEMP VIEW [sys.procedures] AS SELECT * FROM [sys.objects] WHERE type='P'")
    Exec(c, "CREATE TEMP VIEW [sysobjects] AS SELECT name, object_id AS id, type AS xtype, type, 1 AS uid, 0 AS parent_obj FROM [sys.objects]")
    Exec(c, "CREATE TEMP VIEW [sys.columns] AS SELECT o.object_id AS object_id, p.name COLLATE CI AS name, p.cid+1 AS column_id, " &
      "lower(p.type) AS type_name, 1-p.""notnull"" AS is_nullable, CASE WHEN p.pk=1 AND upper(p.type)='INTEGER' THEN 1 ELSE 0 END AS is_identity " &
      "FROM [sys.objects] o JOIN pragma_table_info(o.fullname) p WHERE o.type IN ('U','V')")
    Exec(c, "CREATE TEMP VIEW [INFORMATION_SCHEMA.TABLES] AS SELECT " & q & " AS TABLE_CATALOG, schema_name AS TABLE_SCHEMA, name AS TABLE_NAME, " &
      "CASE type WHEN 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM [sys.objects] WHERE type IN ('U','V')")
    Exec(c, "CREATE TEMP VIEW [INFORMATION_SCHEMA.COLUMNS] AS SELECT " & q & " AS TABLE_CATALOG, o.schema_name AS TABLE_SCHEMA, o.name AS TABLE_NAME, " &
      "p.name COLLATE CI AS COLUMN_NAME, p.cid+1 AS ORDINAL_POSITION, CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, " &
      "lower(CASE WHEN instr(p.type,'(')>0 THEN substr(p.type,1,instr(p.type,'(')-1) ELSE p.type END) AS DATA_TYPE " &
      "FROM [sys.objects] o JOIN pragma_table_info(o.fullname) p WHERE o.type IN ('U','V')")
    RefreshDatabases(c)
    Return c
  End Function

  ''' <summary>Rebuilds the database list views from the files in the data folder.</summary>
  Public Sub RefreshDatabases(c As SqliteConnection)
    ' database_id follows name order: master is 1, the three system names are 2 to 4, and the rest
    ' start at 5. Adding a database can therefore renumber others, while SQL Server keeps the id
    ' assigned at creation.
    Dim rows = AllDbs().Select(Function(n, i) "SELECT '" & n.Replace("'", "''") & "' COLLATE CI AS name, " & If(i = 0, 1, i + 4) & " AS id")
    Dim all = String.Join(" UNION ALL ", rows) & " UNION ALL SELECT 'tempdb', 2 UNION ALL SELECT 'model', 3 UNION ALL SELECT 'msdb', 4"
    Exec(c, "DROP VIEW IF EXISTS temp.[sys.databases]")
    Exec(c, "DROP VIEW IF EXISTS temp.[sys.sysdatabases]")
    Exec(c, "DROP VIEW IF EXISTS temp.[sysdatabases]")
    Exec(c, "CREATE TEMP VIEW [sys.databases] AS SELECT name, id AS database_id, 'Latin1_General_CI_AS' AS collation_name, 0 AS state, 'ONLINE' AS state_desc FROM (" & all & ")")
    Exec(c, "CREATE TEMP VIEW [sys.sysdatabases] AS SELECT name, id AS dbid FROM (" & all & ")")
    Exec(c, "CREATE TEMP VIEW [sysdatabases] AS SELECT name, id AS dbid FROM (" & all & ")")
  End Sub
End Module
