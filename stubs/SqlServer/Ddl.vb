' Stand-in for SQL Server: tables, views, procedures and their changes, kept in SQLite.
Imports Microsoft.Data.Sqlite

Partial Public Class Session
  ''' <summary>A translated column definition.</summary>
  Private Class ColDef
    Public Name As String
    Public Sql As String
    Public Identity As Boolean
    Public NotNull As Boolean
    Public HasDefault As Boolean
  End Class

  Private Shared ReadOnly ColWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
    "NOT", "NULL", "CONSTRAINT", "PRIMARY", "UNIQUE", "CHECK", "REFERENCES", "IDENTITY", "COLLATE", "FOREIGN", "ROWGUIDCOL", "SPARSE"}

  Private Function MakeColDef(t As List(Of Tok)) As ColDef
    Dim d As New ColDef With {.Name = t(0).Text}
    Dim i = 1
    Dim ty = t(i).Text
    i += 1
    If i < t.Count AndAlso t(i).Kw("(") Then
      Dim j = Match(t, i)
      ty &= "(" & String.Concat(t.GetRange(i + 1, j - i - 1).Select(Function(x) If(x.Kw("MAX"), "-1", x.Text))) & ")"
      i = j + 1
    End If
    If ty.Equals("sysname", StringComparison.OrdinalIgnoreCase) Then ty = "nvarchar(128)"
    Dim extra As New List(Of String)
    While i < t.Count
      Dim x = t(i)
      If x.Kw("IDENTITY") Then
        d.Identity = True
        i += 1
        If i < t.Count AndAlso t(i).Kw("(") Then i = Match(t, i) + 1
      ElseIf x.Kw("NOT") AndAlso i + 1 < t.Count AndAlso t(i + 1).Kw("NULL") Then
        d.NotNull = True : extra.Add("NOT NULL") : i += 2
      ElseIf x.Kw("NULL") OrElse x.Kw("ROWGUIDCOL") OrElse x.Kw("SPARSE") Then
        i += 1
      ElseIf x.Kw("CONSTRAINT") Then
        ' Inline constraint names are dropped, so no later statement can refer to them by name.
        i += 2
      ElseIf x.Kw("DEFAULT") Then
        Dim e = i + 1, dep = 0
        While e < t.Count AndAlso Not (dep = 0 AndAlso t(e).Kind = TK.Word AndAlso ColWords.Contains(t(e).Text))
          If t(e).Kw("(") Then dep += 1
          If t(e).Kw(")") Then dep -= 1
          e += 1
        End While
        d.HasDefault = True
        extra.Add("DEFAULT (" & Xlate(t, i + 1, e) & ")")
        i = e
      ElseIf x.Kw("PRIMARY") Then
        i += 2
        If i < t.Count AndAlso (t(i).Kw("CLUSTERED") OrElse t(i).Kw("NONCLUSTERED")) Then i += 1
        If Not d.Identity Then extra.Add("PRIMARY KEY")
      ElseIf x.Kw("UNIQUE") Then
        i += 1
        If i < t.Count AndAlso (t(i).Kw("CLUSTERED") OrElse t(i).Kw("NONCLUSTERED")) Then i += 1
        extra.Add("UNIQUE")
      ElseIf x.Kw("COLLATE") Then
        i += 2
      ElseIf x.Kw("REFERENCES") OrElse x.Kw("CHECK") OrElse x.Kw("FOREIGN") Then
        ' REFERENCES, CHECK and FOREIGN end the column. The rest of its text is ignored and such
        ' constraints are never enforced, unlike SQL Server.
        Exit While
      Else
        Throw New SqlFail(102, "Incorrect syntax near '" & x.Text & "'.")
      End If
    End While
    Dim baseType = ty.Split("("c)(0)
    If d.Identity Then
      d.Sql = Q(d.Name) & " INTEGER PRIMARY KEY AUTOINCREMENT NOT NULL"
    Else
      d.Sql = Q(d.Name) & " " & ty & If(CharTypes.Contains(baseType), " COLLATE CI", "") & If(extra.Count > 0, " " & String.Join(" ", extra), "")
    End If
    Return d
  End Function

  Private Sub CreateTable(s As List(Of Tok), i As Integer)
    Dim name = ReadName(s, i)
    If Not s(i).Kw("(") Then Throw New SqlFail(102, "Incorrect syntax near '" & s(i).Text & "'.")
    Dim close = Match(s, i)
    If ObjectType(name) IsNot Nothing Then Throw New SqlFail(2714, "There is already an object named '" & name & "' in the database.")
    Dim items = SplitList(s, i + 1, close)
    Dim defs As New List(Of ColDef), cons As New List(Of List(Of Tok))
    For Each it In items
      If it(0).Kw("CONSTRAINT") OrElse it(0).Kw("PRIMARY") OrElse it(0).Kw("UNIQUE") OrElse it(0).Kw("FOREIGN") OrElse it(0).Kw("CHECK") Then
        cons.Add(it)
      Else
        defs.Add(MakeColDef(it))
      End If
    Next
    Dim ident = defs.FirstOrDefault(Function(d) d.Identity)
    Dim sqlItems = defs.Select(Function(d) d.Sql).ToList()
    For Each c In cons
      Dim k = If(c(0).Kw("CONSTRAINT"), 2, 0)
      If c(k).Kw("PRIMARY") OrElse c(k).Kw("UNIQUE") Then
        Dim o = c.FindIndex(Function(x) x.Kw("("))
        Dim cols = SplitList(c, o + 1, Match(c, o)).Select(Function(p) p(0).Text).ToList()
        If c(k).Kw("PRIMARY") AndAlso ident IsNot Nothing AndAlso cols.Count = 1 AndAlso cols(0).Equals(ident.Name, StringComparison.OrdinalIgnoreCase) Then Continue For
        ' When the table has an identity column, a PRIMARY KEY over other columns is kept only as
        ' UNIQUE, since the identity column already holds SQLite's primary key.
        Dim kind = If(c(k).Kw("PRIMARY") AndAlso ident Is Nothing, "PRIMARY KEY", "UNIQUE")
        sqlItems.Add(kind & " (" & String.Join(", ", cols.Select(Function(x) Q(x))) & ")")
      End If
    Next
    NonQuery("CREATE TABLE " & Q(name) & " (" & String.Join(", ", sqlItems) & ")")
    TextCols = Nothing
    DoneDdl()
  End Sub

  Private Sub NeedTable(table As String)
    If ObjectType(table) <> "U" Then Throw New SqlFail(4902, "Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
  End Sub

  Private Sub AlterTable(s As List(Of Tok), i As Integer)
    Dim table = ReadName(s, i)
    NeedTable(table)
    ' An ALTER TABLE whose next word is NOCHECK or CHECK changes nothing here. SQL Server would
    ' enable or disable checking of the named constraints.
    If s(i).Kw("WITH") Then i += 2
    If s(i).Kw("NOCHECK") OrElse s(i).Kw("CHECK") Then DoneDdl() : Return
    Dim op = s(i).Text.ToUpperInvariant()
    TextCols = Nothing
    If op = "ADD" Then
      For Each it In SplitList(s, i + 1, s.Count)
        Dim k = If(it(0).Kw("CONSTRAINT"), 2, 0)
        If it(k).Kw("DEFAULT") Then
          Dim f = it.FindIndex(Function(x) x.Kw("FOR"))
          If f < 0 Then Throw New SqlFail(102, "Incorrect syntax near 'DEFAULT'.")
          SetDefault(table, it(f + 1).Text, Xlate(it, k + 1, f))
        ElseIf it(k).Kw("PRIMARY") OrElse it(k).Kw("UNIQUE") Then
          Dim o = it.FindIndex(Function(x) x.Kw("("))
          Dim cols = SplitList(it, o + 1, Match(it, o)).Select(Function(p) p(0).Text).ToList()
          AddKey(table, cols, it(k).Kw("PRIMARY"), If(k = 2, it(1).Text, "UQ_" & table & "_" & String.Join("_", cols)))
        ElseIf it(k).Kw("FOREIGN") OrElse it(k).Kw("CHECK") Then
          ' not enforced by the stand-in
        Else
          AddColumn(table, MakeColDef(it))
        End If
      Next
    ElseIf op = "DROP" Then
      ' Only DROP COLUMN does anything. Other forms, such as DROP CONSTRAINT, end silently without
      ' a change, while SQL Server drops the constraint.
      If s(i + 1).Kw("COLUMN") Then
        Dim have = Columns(table)
        For Each it In SplitList(s, i + 2, s.Count)
          Dim col = it(0).Text
          If Not have.Any(Function(c) c.Equals(col, StringComparison.OrdinalIgnoreCase)) Then
            Throw New SqlFail(4924, "ALTER TABLE DROP COLUMN failed because column '" & col & "' does not exist in table '" & table & "'.")
          End If
          NonQuery("ALTER TABLE " & Q(table) & " DROP COLUMN " & Q(col))
        Next
      End If
    ElseIf op = "ALTER" Then
      ' The new definition replaces the column's whole item. Only an old DEFAULT clause carries
      ' over, and only when the new definition has no DEFAULT of its own.
      Dim d = MakeColDef(s.GetRange(i + 2, s.Count - i - 2))
      Rebuild(table, Sub(items)
                       Dim k = FindItem(items, d.Name)
                       If k < 0 Then Throw New SqlFail(4924, "ALTER TABLE ALTER COLUMN failed because column '" & d.Name & "' does not exist in table '" & table & "'.")
                       Dim old = Lex(items(k))
                       Dim dp = old.FindIndex(Function(x) x.Kw("DEFAULT"))
                       items(k) = d.Sql & If(dp >= 0 AndAlso Not d.HasDefault, " " & items(k).Substring(old(dp).Pos), "")
                     End Sub)
    Else
      Throw New SqlFail(102, "Incorrect syntax near '" & s(i).Text & "'.")
    End If
    DoneDdl()
  End Sub

  Private Function FindItem(items As List(Of String), col As String) As Integer
    For k = 0 To items.Count - 1
      Dim t = Lex(items(k))
      If t.Count > 0 AndAlso t(0).IsName AndAlso t(0).Text.Equals(col, StringComparison.OrdinalIgnoreCase) AndAlso Not ColWords.Contains(t(0).Text) Then Return k
    Next
    Return -1
  End Function

  Private Sub AddColumn(table As String, d As ColDef)
    If Columns(table).Any(Function(c) c.Equals(d.Name, StringComparison.OrdinalIgnoreCase)) Then
      Throw New SqlFail(2705, "Column names in each table must be unique. Column name '" & d.Name & "' in table '" & table & "' is specified more than once.")
    End If
    If d.Identity Then
      If IdentityCol(table) IsNot Nothing Then Throw New SqlFail(2744, "Multiple identity columns specified for table '" & table & "'. Only one identity column per table is allowed.")
      Rebuild(table, Sub(items) items.Add(d.Sql))
      Return
    End If
    If d.NotNull AndAlso Not d.HasDefault Then
      If CLng(Scalar("SELECT count(*) FROM " & Q(table))) > 0 Then
        Throw New SqlFail(4901, "ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified, or the column being added is an identity or timestamp column, or alternatively if none of the previous conditions are satisfied the table must be empty to allow addition of this column. Column '" & d.Name & "' cannot be added to non-empty table '" & table & "' because it does not satisfy these conditions.")
      End If
      Rebuild(table, Sub(items) items.Add(d.Sql))
      Return
    End If
    Try
      Using c = Cmd("ALTER TABLE " & Q(table) & " ADD COLUMN " & d.Sql)
        c.ExecuteNonQuery()
      End Using
    Catch ex As SqliteException When ex.Message.Contains("non-constant default") OrElse ex.Message.Contains("PRIMARY KEY or UNIQUE")
      Rebuild(table, Sub(items) items.Add(d.Sql))
    End Try
  End Sub

  Private Sub SetDefault(table As String, col As String, expr As String)
    Rebuild(table, Sub(items)
                     Dim k = FindItem(items, col)
                     If k < 0 Then Throw New SqlFail(1752, "Column '" & col & "' in table '" & table & "' is invalid for creating a default constraint.")
                     If Lex(items(k)).Any(Function(x) x.Kw("DEFAULT")) Then Throw New SqlFail(1781, "Column already has a DEFAULT bound to it.")
                     items(k) &= " DEFAULT (" & expr & ")"
                   End Sub)
  End Sub

  Private Sub AddKey(table As String, cols As List(Of String), primary As Boolean, name As String)
    Dim ident = IdentityCol(table)
    If primary Then
      If ident IsNot Nothing AndAlso cols.Count = 1 AndAlso cols(0).Equals(ident, StringComparison.OrdinalIgnoreCase) Then Return
      If CLng(Scalar("SELECT count(*) FROM pragma_table_info(" & Lit(table) & ") WHERE pk>0")) > 0 Then
        Throw New SqlFail(1779, "Table '" & table & "' already has a primary key defined on it.")
      End If
      Rebuild(table, Sub(items) items.Add("PRIMARY KEY (" & String.Join(", ", cols.Select(Function(c) Q(c))) & ")"))
    Else
      ' A non-primary key is kept only as a unique index under the constraint's name, not as a
      ' table constraint.
      NonQuery("CREATE UNIQUE INDEX " & Q(name) & " ON " & Q(table) & " (" & String.Join(", ", cols.Select(Function(c) Q(c))) & ")")
    End If
  End Sub

  ''' <summary>Recreates a table from its edited column list and copies the rows (SQLite's own way to change a table).</summary>
  Private Sub Rebuild(table As String, edit As Action(Of List(Of String)))
    Dim stored As String = Nothing, sql As String = Nothing
    Using c = Conn().CreateCommand()
      c.CommandText = "SELECT name, sql FROM main.sqlite_master WHERE type='table' AND name=@n COLLATE NOCASE"
      c.Parameters.AddWithValue("@n", table)
      Using r = c.ExecuteReader()
        If r.Read() Then stored = r.GetString(0) : sql = r.GetString(1)
      End Using
    End Using
    Dim t = Lex(sql)
    Dim o = t.FindIndex(Function(x) x.Kw("("))
    Dim cl = Match(t, o)
    Dim items = SplitList(t, o + 1, cl).Select(Function(it) sql.Substring(it(0).Pos, it.Last().EndPos - it(0).Pos)).ToList()
    Dim oldCols = Columns(stored)
    edit(items)
    Dim indexes As New List(Of String)
    Using c = Conn().CreateCommand()
      c.CommandText = "SELECT sql FROM main.sqlite_master WHERE type='index' AND tbl_name=@n AND sql IS NOT NULL"
      c.Parameters.AddWithValue("@n", stored)
      Using r = c.ExecuteReader()
        While r.Read() : indexes.Add(r.GetString(0)) : End While
      End Using
    End Using
    NonQuery("DROP TABLE IF EXISTS [__rebuild]")
    NonQuery("PRAGMA legacy_alter_table=ON")
    Try
      NonQuery("CREATE TABLE [__rebuild] (" & String.Join(", ", items) & ")")
      Dim keep = Columns("__rebuild").Where(Function(n) oldCols.Contains(n, StringComparer.OrdinalIgnoreCase)).Select(Function(n) Q(n))
      Dim list = String.Join(", ", keep)
      NonQuery("INSERT INTO [__rebuild] (" & list & ") SELECT " & list & " FROM " & Q(stored) & " ORDER BY rowid")
      NonQuery("DROP TABLE " & Q(stored))
      NonQuery("ALTER TABLE [__rebuild] RENAME TO " & Q(stored))
    Finally
      NonQuery("PRAGMA legacy_alter_table=OFF")
    End Try
    For Each ix In indexes
      NonQuery(ix)
    Next
  End Sub

  Private Sub CreateIndex(s As List(Of Tok))
    ' Only the first token of each listed column is used. CLUSTERED, ASC or DESC, INCLUDE and a
    ' WHERE filter are ignored, whereas SQL Server applies them.
    Dim unique = s.Take(4).Any(Function(x) x.Kw("UNIQUE"))
    Dim i = s.FindIndex(Function(x) x.Kw("INDEX")) + 1
    Dim name = s(i).Text
    i += 2
    Dim table = ReadName(s, i)
    NeedTable(table)
    Dim j = Match(s, i)
    Dim cols = SplitList(s, i + 1, j).Select(Function(p) Q(p(0).Text))
    NonQuery("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & Q(name) & " ON " & Q(table) & " (" & String.Join(", ", cols) & ")")
    DoneDdl()
  End Sub

  Private Sub CreateView(s As List(Of Tok), i As Integer, mode As String)
    Dim name = ReadName(s, i)
    Dim colList = ""
    If s(i).Kw("(") Then
      Dim j = Match(s, i)
      colList = " (" & Xlate(s, i + 1, j) & ")"
      i = j + 1
    End If
    If s(i).Kw("WITH") Then
      i += 1
      While i < s.Count AndAlso Not s(i).Kw("AS") : i += 1 : End While
    End If
    If i >= s.Count OrElse Not s(i).Kw("AS") Then Throw New SqlFail(156, "Incorrect syntax near the keyword 'VIEW'.")
    Dim body = Xlate(s, i + 1, s.Count)
    Dim have = ObjectType(name)
    If mode = "ALTER" AndAlso have <> "V" Then Throw New SqlFail(208, "Invalid object name '" & name & "'.")
    If mode = "CREATE" AndAlso have IsNot Nothing Then Throw New SqlFail(2714, "There is already an object named '" & name & "' in the database.")
    If have IsNot Nothing AndAlso have <> "V" Then Throw New SqlFail(2714, "There is already an object named '" & name & "' in the database.")
    If have = "V" Then NonQuery("DROP VIEW " & Q(name))
    NonQuery("CREATE VIEW " & Q(name) & colList & " AS " & body)
    Try
      NonQuery("SELECT * FROM " & Q(name) & " LIMIT 0")
    Catch f As SqlFail
      NonQuery("DROP VIEW " & Q(name))
      Throw
    End Try
    DoneDdl()
  End Sub

  Private Sub CreateProc(s As List(Of Tok), i As Integer, mode As String, type As String)
    Dim name = ReadName(s, i)
    Dim have = ObjectType(name)
    If mode = "ALTER" AndAlso have Is Nothing Then Throw New SqlFail(208, "Invalid object name '" & name & "'.")
    If mode = "CREATE" AndAlso have IsNot Nothing Then Throw New SqlFail(2714, "There is already an object named '" & name & "' in the database.")
    ' The whole statement text is stored as it stands, not checked. A syntax error in the body
    ' shows only when the procedure is run, while SQL Server rejects it at CREATE.
    Dim body = Src.Substring(s(0).Pos)
    NonQuery("DELETE FROM main.__procs WHERE name = " & Lit(name))
    NonQuery("INSERT INTO main.__procs (name, type, body) VALUES (" & Lit(name) & ", " & Lit(type) & ", " & Lit(body) & ")")
    DoneDdl()
  End Sub

  Private Sub DropObject(s As List(Of Tok))
    Dim what = s(1).Text.ToUpperInvariant()
    Dim i = 2
    Dim ifExists = False
    If s(i).Kw("IF") AndAlso s(i + 1).Kw("EXISTS") Then ifExists = True : i += 2
    If what = "DATABASE" Then
      Dim found = Store.Find(s(i).Text)
      If found Is Nothing Then
        If ifExists Then DoneDdl() : Return
        Throw New SqlFail(3701, "Cannot drop the database '" & s(i).Text & "', because it does not exist or you do not have permission.")
      End If
      If found.Equals(Db, StringComparison.OrdinalIgnoreCase) OrElse found = "master" Then Throw New SqlFail(3702, "Cannot drop database """ & found & """ because it is currently in use.")
      Dim c As SqliteConnection = Nothing
      If Conns.TryGetValue(found, c) Then c.Dispose() : Conns.Remove(found)
      SqliteConnection.ClearAllPools()
      Store.Drop(found)
      DoneDdl() : Return
    End If
    Dim items = SplitList(s, i, s.Count)
    For Each it In items
      Dim k = 0
      Dim name = ReadName(it, k)
      If what = "INDEX" Then
        If k < it.Count AndAlso it(k).Kw("ON") Then k += 1 : ReadName(it, k)
        ' Unlike SQL Server, which raises error 3701, a missing index is no error here, even
        ' without IF EXISTS.
        NonQuery("DROP INDEX IF EXISTS " & Q(name.Split("."c).Last()))
        Continue For
      End If
      Dim have = ObjectType(name)
      Dim want = If(what = "TABLE", "U", If(what = "VIEW", "V", If(what = "FUNCTION", "FN", If(what = "TRIGGER", "TR", "P"))))
      If have <> want Then
        If ifExists Then Continue For
        Dim word = If(what = "PROC", "procedure", what.ToLowerInvariant())
        Throw New SqlFail(3701, "Cannot drop the " & word & " '" & name & "', because it does not exist or you do not have permission.")
      End If
      Select Case want
        Case "U" : NonQuery("DROP TABLE " & Q(name))
        Case "V" : NonQuery("DROP VIEW " & Q(name))
        Case Else : NonQuery("DELETE FROM main.__procs WHERE name = " & Lit(name))
      End Select
    Next
    TextCols = Nothing
    DoneDdl()
  End Sub

  ' ---------------------------------------------------------------- procedures

  ''' <summary>Value of an EXEC argument: a literal or a variable.</summary>
  Private Function ArgValue(t As List(Of Tok)) As Object
    If t.Count = 0 OrElse t(0).Kw("NULL") OrElse t(0).Kw("DEFAULT") Then Return DBNull.Value
    If t.Count = 1 AndAlso t(0).Kind = TK.Str Then Return t(0).Text
    If t(0).Kind = TK.Var Then
      Dim v As Object = Nothing
      If Params.TryGetValue(t(0).Text.ToLowerInvariant(), v) Then Return v
      Throw New SqlFail(137, "Must declare the scalar variable """ & t(0).Text & """.")
    End If
    Return Scalar("SELECT " & X(t))
  End Function

  ''' <summary>EXEC name args, a procedure name alone at the start of a batch, or EXEC('sql').</summary>
  Private Sub ExecProc(s As List(Of Tok), i As Integer)
    If s(i).Kw("(") Then
      RunNested(CStr(ArgValue(s.GetRange(i + 1, Match(s, i) - i - 1))), Params)
      Return
    End If
    If s(i).Kind = TK.Var AndAlso i + 1 < s.Count AndAlso s(i + 1).Kw("=") Then i += 2
    Dim name = ReadName(s, i)
    Dim args As New List(Of KeyValuePair(Of String, Object))
    For Each it In SplitList(s, i, s.Count)
      If it.Count >= 2 AndAlso it(0).Kind = TK.Var AndAlso it(1).Kw("=") Then
        ' OUTPUT and OUT are only removed. The callee's values are never written back to the
        ' caller's variables, as SQL Server would do.
        Dim rest = it.Skip(2).Where(Function(x) Not x.Kw("OUTPUT") AndAlso Not x.Kw("OUT")).ToList()
        args.Add(New KeyValuePair(Of String, Object)(it(0).Text, ArgValue(rest)))
      Else
        args.Add(New KeyValuePair(Of String, Object)("", ArgValue(it.Where(Function(x) Not x.Kw("OUTPUT")).ToList())))
      End If
    Next
    CallProc(name, args)
  End Sub

  ''' <summary>Runs a procedure by name: sp_executesql, sp_rename or one made with CREATE PROCEDURE.</summary>
  Public Sub CallProc(name As String, args As List(Of KeyValuePair(Of String, Object)))
    Dim bare = name.Split("."c).Last().ToLowerInvariant()
    If bare = "sp_executesql" Then
      Dim p As New Dictionary(Of String, Object)
      For Each a In args.Skip(2)
        p(a.Key.ToLowerInvariant()) = a.Value
      Next
      RunNested(CStr(args(0).Value), p)
      Return
    End If
    If bare = "sp_rename" Then
      Rename(CStr(args(0).Value), CStr(args(1).Value), If(args.Count > 2, Convert.ToString(args(2).Value), ""))
      Return
    End If
    Dim body = TryCast(Scalar("SELECT body FROM main.__procs WHERE type='P' AND name = " & Lit(Store.NormName(name))), String)
    If body Is Nothing Then Throw New SqlFail(2812, "Could not find stored procedure '" & name & "'.")
    Dim t = Lex(body)
    Dim k = 2
    ReadName(t, k)
    Dim asAt = k, depth = 0
    While asAt < t.Count AndAlso Not (depth = 0 AndAlso t(asAt).Kw("AS"))
      If t(asAt).Kw("(") Then depth += 1
      If t(asAt).Kw(")") Then depth -= 1
      asAt += 1
    End While
    Dim decl = t.GetRange(k, asAt - k).Where(Function(x) Not x.Kw("(") AndAlso Not x.Kw(")")).ToList()
    Dim names As New List(Of String), values As New Dictionary(Of String, Object)
    For Each d In SplitList(decl, 0, decl.Count)
      If d.Count = 0 OrElse d(0).Kind <> TK.Var Then Continue For
      Dim pn = d(0).Text.ToLowerInvariant()
      names.Add(pn)
      Dim eq = d.FindIndex(Function(x) x.Kw("="))
      values(pn) = If(eq > 0, ArgValue(d.Skip(eq + 1).Where(Function(x) Not x.Kw("OUTPUT")).ToList()), Nothing)
    Next
    For n = 0 To args.Count - 1
      Dim key = If(args(n).Key = "", If(n < names.Count, names(n), ""), args(n).Key.ToLowerInvariant())
      If Not key.StartsWith("@") Then key = "@" & key
      If Not names.Contains(key) Then Throw New SqlFail(8145, key & " is not a parameter for procedure " & name & ".")
      values(key) = args(n).Value
    Next
    For Each pn In names
      If values(pn) Is Nothing Then Throw New SqlFail(201, "Procedure or function '" & name & "' expects parameter '" & pn & "', which was not supplied.")
    Next
    Dim bodyStart = If(asAt + 1 < t.Count, t(asAt + 1).Pos, body.Length)
    RunNested(body.Substring(bodyStart), values)
  End Sub

  Private Sub RunNested(sql As String, p As Dictionary(Of String, Object))
    Dim saveP = Params, saveSrc = Src
    Params = p : Src = sql
    Try
      Dim t = Lex(sql)
      Dim pos = 0
      RunBlock(t, pos, False, True)
    Finally
      Params = saveP : Src = saveSrc
    End Try
  End Sub

  Private Sub Rename(obj As String, newName As String, kind As String)
    Dim parts = obj.Split("."c).Select(Function(x) x.Trim("["c, "]"c)).ToList()
    ' Only tables and table columns can be renamed. Views, procedures and indexes, which SQL
    ' Server can rename, give error 15248.
    If kind.Equals("COLUMN", StringComparison.OrdinalIgnoreCase) Then
      Dim col = parts.Last()
      Dim table = Store.NormName(String.Join(".", parts.Take(parts.Count - 1)))
      If ObjectType(table) <> "U" OrElse Not Columns(table).Any(Function(c) c.Equals(col, StringComparison.OrdinalIgnoreCase)) Then
        Throw New SqlFail(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (COLUMN) is wrong.")
      End If
      NonQuery("ALTER TABLE " & Q(table) & " RENAME COLUMN " & Q(col) & " TO " & Q(newName))
    Else
      Dim name = Store.NormName(obj)
      Dim have = ObjectType(name)
      If have <> "U" Then Throw New SqlFail(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (" & kind & ") is wrong.")
      NonQuery("ALTER TABLE " & Q(name) & " RENAME TO " & Q(newName))
    End If
    TextCols = Nothing
    Out.ErrorToken(15477, 10, "Caution: Changing any part of an object name could break scripts and stored procedures.", True)
    DoneDdl()
  End Sub
End Class

Partial Public Class Session
  ''' <summary>RPC of a procedure name (CommandType.StoredProcedure).</summary>
  Public Sub RunProc(name As String, args As List(Of KeyValuePair(Of String, Object)))
    DoneTok = &HFF
    Dim failed = False
    Try
      CallProc(name, args)
    Catch f As SqlFail
      Out.ErrorToken(f.Number, f.Severity, f.Message)
      failed = True
    End Try
    Finish(True, failed)
  End Sub
End Class
