' Stand-in for SQL Server: one client session; runs T-SQL batches by handing them on to SQLite.
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Partial Public Class Session
  Public Out As New TdsOut
  Public Db As String = "master"
  Public LoginDb As String = "master"
  Public InTran As Boolean
  Private TranId As Long
  Private Shared TranCounter As Long
  Private IdentityInsert As String
  Private NoCount As Boolean
  Private ReadOnly Conns As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)
  Private ReadOnly Begun As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
  Private DoneTok As Integer = &HFD
  Private Params As New Dictionary(Of String, Object)
  Private Src As String = ""

  Private Const MORE = 1, ERR = 2, COUNT = &H10

  Private Shared ReadOnly StmtWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "SET", "IF", "ELSE", "BEGIN", "END", "USE",
    "EXEC", "EXECUTE", "DECLARE", "PRINT", "TRUNCATE", "RETURN", "COMMIT", "ROLLBACK", "WHILE", "GRANT"}

  ' ---------------------------------------------------------------- connections and transactions

  Private Function Conn() As SqliteConnection
    Dim c As SqliteConnection = Nothing
    If Not Conns.TryGetValue(Db, c) Then
      c = Store.Open(Db)
      Conns(Db) = c
    End If
    If InTran AndAlso Not Begun.Contains(Db) Then
      Store.Exec(c, "BEGIN IMMEDIATE")
      Begun.Add(Db)
    End If
    Return c
  End Function

  Public Sub BeginTran()
    ' A nested BEGIN TRAN is ignored here, so one COMMIT or ROLLBACK ends everything. SQL Server
    ' instead raises @@TRANCOUNT and commits only when the outermost COMMIT brings it back to
    ' zero.
    If InTran Then Return
    InTran = True
    TranId = Threading.Interlocked.Increment(TranCounter)
    Out.EnvChangeBin(8, BitConverter.GetBytes(TranId), {})
  End Sub

  Public Sub EndTran(commit As Boolean, Optional silent As Boolean = False)
    If Not InTran Then
      ' A ROLLBACK with no open transaction also gets this COMMIT error, 3902, here. SQL Server
      ' reports 3903 with ROLLBACK wording.
      If Not silent Then Throw New SqlFail(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
      Return
    End If
    For Each d In Begun
      Store.Exec(Conns(d), If(commit, "COMMIT", "ROLLBACK"))
    Next
    Begun.Clear()
    TextCols = Nothing
    InTran = False
    If Not silent Then Out.EnvChangeBin(If(commit, 9, 10), {}, BitConverter.GetBytes(TranId))
  End Sub

  ''' <summary>RESETCONNECTION of a pooled connection.</summary>
  Public Sub Reset()
    ' Only the transaction, the current database, IDENTITY_INSERT and NOCOUNT are reset. SQL
    ' Server's connection reset also restores other SET options and drops the session's temporary
    ' tables.
    EndTran(False, True)
    Db = LoginDb
    IdentityInsert = Nothing
    NoCount = False
  End Sub

  Public Sub Close()
    Try
      EndTran(False, True)
    Catch
    End Try
    For Each c In Conns.Values
      c.Dispose()
    Next
    Conns.Clear()
  End Sub

  ' ---------------------------------------------------------------- batches

  ''' <summary>Runs a batch (or the statement of sp_executesql) and writes its tokens, ending with DONE or DONEPROC.</summary>
  Public Sub RunBatch(sql As String, args As Dictionary(Of String, Object), isRpc As Boolean)
    DoneTok = If(isRpc, &HFF, &HFD)
    Params = If(args, New Dictionary(Of String, Object))
    Src = sql
    Dim failed = False
    Try
      Dim t = Lex(sql)
      Dim p = 0
      RunBlock(t, p, False, True)
    Catch f As SqlFail
      Out.ErrorToken(f.Number, f.Severity, f.Message)
      failed = True
    End Try
    Finish(isRpc, failed)
  End Sub

  Public Sub Finish(isRpc As Boolean, failed As Boolean)
    If isRpc Then
      Out.ReturnStatus(0)
      Out.Done(&HFE, If(failed, ERR, 0), 0, 0)
    Else
      Out.Done(&HFD, If(failed, ERR, 0), 0, 0)
    End If
  End Sub

  Private Sub RunBlock(t As List(Of Tok), ByRef p As Integer, untilEnd As Boolean, run As Boolean)
    While p < t.Count
      If t(p).Kw(";") Then p += 1 : Continue While
      If untilEnd AndAlso t(p).Kw("END") Then p += 1 : Return
      RunStatement(t, p, run)
    End While
    If untilEnd Then Throw New SqlFail(102, "Incorrect syntax near 'END'.")
  End Sub

  Private Sub RunStatement(t As List(Of Tok), ByRef p As Integer, run As Boolean)
    Dim k = t(p)
    If k.Kw("IF") Then
      p += 1
      Dim e = p, depth = 0
      While e < t.Count
        If t(e).Kw("(") Then
          depth += 1
        ElseIf t(e).Kw(")") Then
          depth -= 1
        ElseIf depth = 0 AndAlso t(e).Kind = TK.Word AndAlso StmtWords.Contains(t(e).Text) Then
          Exit While
        End If
        e += 1
      End While
      If e >= t.Count OrElse e = p Then Throw New SqlFail(102, "Incorrect syntax near '" & t(Math.Min(e, t.Count) - 1).Text & "'.")
      Dim truth = run AndAlso EvalCond(t.GetRange(p, e - p))
      p = e
      RunStatement(t, p, run AndAlso truth)
      If p < t.Count AndAlso t(p).Kw("ELSE") Then
        p += 1
        If p >= t.Count Then Throw New SqlFail(102, "Incorrect syntax near 'ELSE'.")
        RunStatement(t, p, run AndAlso Not truth)
      End If
      Return
    End If
    If k.Kw("BEGIN") AndAlso Not (p + 1 < t.Count AndAlso (t(p + 1).Kw("TRAN") OrElse t(p + 1).Kw("TRANSACTION"))) Then
      p += 1
      RunBlock(t, p, True, run)
      Return
    End If
    Dim en = StatementEnd(t, p)
    Dim stmt = t.GetRange(p, en - p)
    p = en
    If Not run Then Return
    Try
      Execute(stmt)
    Catch f As SqlFail When f.StatementOnly
      Out.ErrorToken(f.Number, f.Severity, f.Message)
      Out.Done(DoneTok, MORE Or ERR, 0, 0)
    End Try
  End Sub

  ''' <summary>Index just past the statement that starts at p (statements need no semicolons).</summary>
  Private Function StatementEnd(t As List(Of Tok), p As Integer) As Integer
    Dim kind = t(p).Text.ToUpperInvariant()
    If kind = "CREATE" OrElse kind = "ALTER" Then
      Dim q = p + 1
      If q + 1 < t.Count AndAlso t(q).Kw("OR") Then q += 2
      If q < t.Count AndAlso (t(q).Kw("VIEW") OrElse t(q).Kw("PROC") OrElse t(q).Kw("PROCEDURE") OrElse t(q).Kw("FUNCTION") OrElse t(q).Kw("TRIGGER")) Then Return t.Count
    End If
    Dim depth = 0, cases = 0, sawValues = False, selects = 0, sawSet = False, sawOp = False
    Dim e = p + 1
    While e < t.Count
      Dim x = t(e)
      If x.Kw("(") Then
        depth += 1
      ElseIf x.Kw(")") Then
        depth -= 1
      ElseIf depth = 0 Then
        If x.Kw(";") Then Exit While
        If x.Kw("CASE") Then
          cases += 1
        ElseIf x.Kw("END") AndAlso cases > 0 Then
          cases -= 1
        ElseIf x.Kw("VALUES") Then
          sawValues = True
        ElseIf cases = 0 AndAlso x.Kind = TK.Word AndAlso StmtWords.Contains(x.Text) Then
          Dim keep = False
          Dim prev = t(e - 1)
          If x.Kw("SELECT") AndAlso (prev.Kw("UNION") OrElse prev.Kw("ALL") OrElse prev.Kw("EXCEPT") OrElse prev.Kw("INTERSECT")) Then keep = True
          If kind = "INSERT" AndAlso (x.Kw("SELECT") OrElse x.Kw("EXEC") OrElse x.Kw("EXECUTE")) AndAlso Not sawValues AndAlso selects = 0 Then selects = 1 : keep = True
          If kind = "UPDATE" AndAlso x.Kw("SET") AndAlso Not sawSet Then sawSet = True : keep = True
          If kind = "ALTER" AndAlso (x.Kw("DROP") OrElse x.Kw("ALTER")) AndAlso Not sawOp Then sawOp = True : keep = True
          If Not keep Then Exit While
        End If
      End If
      e += 1
    End While
    Return e
  End Function

  Private Function EvalCond(cond As List(Of Tok)) As Boolean
    Dim sql = "SELECT CASE WHEN (" & Xlate(cond, 0, cond.Count) & ") THEN 1 ELSE 0 END"
    Return CLng(Scalar(sql, cond)) = 1
  End Function

  ' ---------------------------------------------------------------- running SQLite statements

  Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("STANDIN_TRACE") = "1"

  Private Function Cmd(sql As String) As SqliteCommand
    If Trace Then Console.WriteLine(Db & ": " & sql)
    Dim c = Conn().CreateCommand()
    c.CommandText = sql
    For Each kv In Params
      c.Parameters.AddWithValue(kv.Key, If(kv.Value, DBNull.Value))
    Next
    Return c
  End Function

  Private Sub RefreshIfNeeded(toks As List(Of Tok))
    If toks.Any(Function(x) x.Text.EndsWith("databases", StringComparison.OrdinalIgnoreCase)) Then Store.RefreshDatabases(Conn())
  End Sub

  Private Function Scalar(sql As String, Optional toks As List(Of Tok) = Nothing) As Object
    If toks IsNot Nothing Then RefreshIfNeeded(toks)
    Try
      Using c = Cmd(sql)
        Return c.ExecuteScalar()
      End Using
    Catch ex As Exception When Not TypeOf ex Is SqlFail
      Throw MapError(ex)
    End Try
  End Function

  Private Function NonQuery(sql As String) As Integer
    Try
      Using c = Cmd(sql)
        Return c.ExecuteNonQuery()
      End Using
    Catch ex As Exception When Not TypeOf ex Is SqlFail
      Throw MapError(ex)
    End Try
  End Function

  Private Sub Dml(sql As String, curCmd As Integer)
    Dim n = NonQuery(sql)
    Out.Done(DoneTok, MORE Or If(NoCount, 0, COUNT), curCmd, n)
  End Sub

  Private Sub DoneDdl()
    Out.Done(DoneTok, MORE, 0, 0)
  End Sub

  ''' <summary>Runs a query and writes COLMETADATA, ROWs and DONE.</summary>
  Private Sub Query(sql As String, toks As List(Of Tok))
    RefreshIfNeeded(toks)
    Dim rows As New List(Of Object())
    Dim names As New List(Of String), bases As New List(Of String())
    Try
      Using c = Cmd(sql), r = c.ExecuteReader()
        If r.FieldCount = 0 Then
          Out.Done(DoneTok, MORE Or If(NoCount, 0, COUNT), 0, Math.Max(r.RecordsAffected, 0))
          Return
        End If
        Dim schema = r.GetSchemaTable()
        For i = 0 To r.FieldCount - 1
          names.Add(r.GetName(i))
          bases.Add({schema.Rows(i)("BaseTableName").ToString(), schema.Rows(i)("BaseColumnName").ToString()})
        Next
        While r.Read()
          Dim v(r.FieldCount - 1) As Object
          r.GetValues(v)
          rows.Add(v)
        End While
      End Using
    Catch ex As Exception When Not TypeOf ex Is SqlFail
      Throw MapError(ex)
    End Try
    Dim cols As New List(Of ColType)
    For i = 0 To names.Count - 1
      Dim ct As ColType = Nothing
      If bases(i)(0) <> "" Then ct = MapDecl(DeclType(bases(i)(0), bases(i)(1)))
      Dim nm = names(i)
      If nm = "last_insert_rowid()" Then ct = New ColType With {.Kind = "decimal", .Prec = 38, .Scale = 0}
      If ct Is Nothing Then
        ct = Infer(rows, i)
        If ct.Kind = "int" AndAlso LooksBit(nm, rows, i) Then ct.Kind = "bit"
      End If
      If bases(i)(1) = "" AndAlso (Regex.IsMatch(nm, "[()'+*/=<>|-]") OrElse Regex.IsMatch(nm, "^[0-9.]+$")) Then nm = ""
      ct.Name = nm
      cols.Add(ct)
    Next
    Dim body As New TdsOut
    body.ColMetadata(cols)
    For Each row In rows
      body.Row(cols, row)
    Next
    Out.Bytes(body.Ms.ToArray())
    ' The row-count bit is set even under SET NOCOUNT ON. SQL Server leaves it clear for SELECT
    ' results when NOCOUNT is on.
    Out.Done(DoneTok, MORE Or COUNT, &HC1, rows.Count)
  End Sub

  Private Function DeclType(table As String, col As String) As String
    Using c = Conn().CreateCommand()
      c.CommandText = "SELECT type FROM pragma_table_info(@t) WHERE name=@c COLLATE NOCASE"
      c.Parameters.AddWithValue("@t", table)
      c.Parameters.AddWithValue("@c", col)
      Return TryCast(c.ExecuteScalar(), String)
    End Using
  End Function

  Private Shared Function MapDecl(decl As String) As ColType
    If decl Is Nothing Then Return Nothing
    Dim m = Regex.Match(decl, "^\s*([A-Za-z_]+)\s*(?:\(\s*(-?[A-Za-z0-9]+)\s*(?:,\s*(\d+)\s*)?\))?")
    If Not m.Success Then Return Nothing
    Dim n = m.Groups(2).Value.ToLowerInvariant()
    Dim size = If(n = "max" OrElse n = "-1", -1, If(n = "", 0, CInt(Val(n))))
    Select Case m.Groups(1).Value.ToLowerInvariant()
      Case "int", "integer", "smallint", "tinyint" : Return New ColType With {.Kind = "int"}
      Case "bigint" : Return New ColType With {.Kind = "bigint"}
      Case "bit" : Return New ColType With {.Kind = "bit"}
      Case "float", "real", "double" : Return New ColType With {.Kind = "float"}
      Case "decimal", "numeric" : Return New ColType With {.Kind = "decimal", .Prec = If(size > 0, size, 18), .Scale = CInt(Val(m.Groups(3).Value))}
      ' money and smallmoney go out as decimal(19,4) and decimal(10,4), not as SQL Server's own
      ' money types.
      Case "money" : Return New ColType With {.Kind = "decimal", .Prec = 19, .Scale = 4}
      Case "smallmoney" : Return New ColType With {.Kind = "decimal", .Prec = 10, .Scale = 4}
      ' date and datetime2 are sent as datetime, so they lose the separate date type and
      ' datetime2's finer time precision, and their times round to datetime's 1/300-second steps.
      Case "datetime", "smalldatetime", "date", "datetime2" : Return New ColType With {.Kind = "datetime"}
      Case "nchar", "char" : Return New ColType With {.Kind = "nchar", .Size = Math.Max(size, 1)}
      ' varchar is sent as nvarchar, and lengths over 4000 become max, though SQL Server allows
      ' varchar up to 8000.
      Case "varchar", "nvarchar" : Return New ColType With {.Kind = "nvarchar", .Size = If(size = 0, 4000, If(size > 4000, -1, size))}
      Case "text", "ntext", "xml" : Return New ColType With {.Kind = "nvarchar", .Size = -1}
      Case "sysname" : Return New ColType With {.Kind = "nvarchar", .Size = 128}
      ' uniqueidentifier goes out as a 36-character string, not as SQL Server's 16-byte GUID type.
      Case "uniqueidentifier" : Return New ColType With {.Kind = "nvarchar", .Size = 36}
      Case "image" : Return New ColType With {.Kind = "varbinary", .Size = -1}
      Case "varbinary", "binary", "timestamp", "rowversion" : Return New ColType With {.Kind = "varbinary", .Size = If(size <= 0 OrElse size > 8000, -1, size)}
    End Select
    Return Nothing
  End Function

  Private Shared Function Infer(rows As List(Of Object()), i As Integer) As ColType
    Dim kind As String = Nothing
    Dim big = False, longText = False, dates = 0
    For Each r In rows
      Dim v = r(i)
      If TypeOf v Is Long Then
        If CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue Then big = True
        If kind Is Nothing Then kind = "int"
      ElseIf TypeOf v Is Double Then
        If kind Is Nothing OrElse kind = "int" Then kind = "float"
      ElseIf TypeOf v Is String Then
        kind = "nvarchar"
        If CStr(v).Length > 4000 Then longText = True
        If Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$") Then dates += 1
      ElseIf TypeOf v Is Byte() Then
        kind = "varbinary"
      End If
    Next
    If kind = "nvarchar" AndAlso dates = rows.Count Then kind = "datetime"
    Select Case kind
      Case "datetime" : Return New ColType With {.Kind = "datetime"}
      Case "float" : Return New ColType With {.Kind = "float"}
      Case "nvarchar" : Return New ColType With {.Kind = "nvarchar", .Size = If(longText, -1, 4000)}
      Case "varbinary" : Return New ColType With {.Kind = "varbinary", .Size = -1}
      ' A computed column with no rows or only nulls comes out as int, because its type is taken
      ' from the values. SQL Server reports the expression's own type.
      Case Else : Return New ColType With {.Kind = If(big, "bigint", "int")}
    End Select
  End Function

  ''' <summary>Turns a SQLite failure into SQL Server's error number and text.</summary>
  Private Function MapError(ex As Exception) As SqlFail
    Dim m = ex.Message
    Dim g As Match
    g = Regex.Match(m, "no such table: (?:main\.)?([^\s']+)")
    If g.Success Then Return New SqlFail(208, "Invalid object name '" & g.Groups(1).Value & "'.")
    g = Regex.Match(m, "no such column: ([^\s']+)")
    If g.Success Then Return New SqlFail(207, "Invalid column name '" & g.Groups(1).Value.Split("."c).Last() & "'.")
    g = Regex.Match(m, "(?:table|view|index) \[?([^\]\s]+)\]? already exists")
    If g.Success Then Return New SqlFail(2714, "There is already an object named '" & g.Groups(1).Value & "' in the database.")
    g = Regex.Match(m, "NOT NULL constraint failed: ([^.]+)\.([^\s']+)")
    If g.Success Then Return New SqlFail(515, "Cannot insert the value NULL into column '" & g.Groups(2).Value & "', table '" & Db & ".dbo." & g.Groups(1).Value & "'; column does not allow nulls. INSERT fails.", True)
    ' Every UNIQUE failure gets the primary-key message, with no constraint name or key value. SQL
    ' Server names both and reports unique-index violations as 2601.
    If m.Contains("UNIQUE constraint failed") Then Return New SqlFail(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object.", True)
    g = Regex.Match(m, "duplicate column name: ([^\s']+)")
    If g.Success Then Return New SqlFail(2705, "Column names in each table must be unique. Column name '" & g.Groups(1).Value & "' specified more than once.")
    g = Regex.Match(m, "no such function: ([^\s']+)")
    If g.Success Then Return New SqlFail(195, "'" & g.Groups(1).Value & "' is not a recognized built-in function name.")
    g = Regex.Match(m, "following parameters: (@[^\s',.]+)")
    If g.Success Then Return New SqlFail(137, "Must declare the scalar variable """ & g.Groups(1).Value & """.")
    g = Regex.Match(m, "near ""([^""]*)"": syntax error")
    If g.Success Then Return New SqlFail(102, "Incorrect syntax near '" & g.Groups(1).Value & "'.")
    If m.Contains("database is locked") Then Return New SqlFail(1222, "Lock request time out period exceeded.")
    Return New SqlFail(50000, Regex.Replace(m, "^SQLite Error \d+: '(.*)'\.$", "$1"))
  End Function
End Class
