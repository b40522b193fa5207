' Stand-in for SQL Server: turns the T-SQL statements this program sends into SQLite statements.
Imports System.Text
Imports Microsoft.Data.Sqlite

Partial Public Class Session
  Private Shared ReadOnly Schemas As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"sys", "INFORMATION_SCHEMA", "admin", "core"}
  Private Shared ReadOnly CharTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname"}
  Private Const NowLocal = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"

  Private Shared Function Q(name As String) As String
    Return If(name.Contains("]"), """" & name.Replace("""", """""") & """", "[" & name & "]")
  End Function

  Private Shared Function Lit(s As String) As String
    Return "'" & s.Replace("'", "''") & "'"
  End Function

  Private Shared Function Match(t As List(Of Tok), open As Integer) As Integer
    Dim d = 0
    For i = open To t.Count - 1
      If t(i).Kw("(") Then d += 1
      If t(i).Kw(")") Then
        d -= 1
        If d = 0 Then Return i
      End If
    Next
    Throw New SqlFail(102, "Incorrect syntax near '('.")
  End Function

  ''' <summary>Splits t(a..b) at top-level commas.</summary>
  Private Shared Function SplitList(t As List(Of Tok), a As Integer, b As Integer) As List(Of List(Of Tok))
    Dim r As New List(Of List(Of Tok)), cur As New List(Of Tok), d = 0
    For i = a To b - 1
      If t(i).Kw("(") Then d += 1
      If t(i).Kw(")") Then d -= 1
      If d = 0 AndAlso t(i).Kw(",") Then
        r.Add(cur) : cur = New List(Of Tok)
      Else
        cur.Add(t(i))
      End If
    Next
    If cur.Count > 0 Then r.Add(cur)
    Return r
  End Function

  ''' <summary>Reads a possibly qualified name: dbo is dropped, other schemas are kept as 'schema.name'.</summary>
  Private Shared Function ReadName(t As List(Of Tok), ByRef i As Integer) As String
    If i >= t.Count OrElse Not t(i).IsName Then Throw New SqlFail(102, "Incorrect syntax near '" & If(i < t.Count, t(i).Text, "") & "'.")
    Dim parts As New List(Of String) From {t(i).Text}
    i += 1
    While i + 1 < t.Count AndAlso t(i).Kw(".")
      i += 1
      If t(i).Kw(".") Then parts.Add("dbo") : Continue While
      parts.Add(t(i).Text)
      i += 1
    End While
    Dim schema = If(parts.Count > 1, parts(parts.Count - 2), "dbo")
    Return If(schema.Equals("dbo", StringComparison.OrdinalIgnoreCase), parts.Last(), schema & "." & parts.Last())
  End Function

  ' ---------------------------------------------------------------- expressions and queries

  Private Function X(t As List(Of Tok)) As String
    Return Xlate(t, 0, t.Count)
  End Function

  ''' <summary>Translates tokens a..b-1 of a query or expression.</summary>
  Private Function Xlate(t As List(Of Tok), a As Integer, b As Integer) As String
    Dim parts As New List(Of String), strs As New List(Of Boolean)
    Dim limit As String = Nothing
    Dim i = a
    While i < b
      Dim x = t(i)
      Dim nx = If(i + 1 < b, t(i + 1), Nothing)
      If x.IsName AndAlso nx IsNot Nothing AndAlso nx.Kw(".") AndAlso i + 2 < b AndAlso t(i + 2).IsName Then
        If x.Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) Then i += 2 : Continue While
        If Schemas.Contains(x.Text) Then
          parts.Add(Q(x.Text & "." & t(i + 2).Text)) : strs.Add(False)
          i += 3 : Continue While
        End If
      End If
      If x.IsName AndAlso nx IsNot Nothing AndAlso nx.Kw(".") AndAlso i + 2 < b AndAlso t(i + 2).Kw(".") Then i += 3 : Continue While
      If x.Kw("(") Then
        Dim j = Match(t, i)
        Dim inner = Xlate(t, i + 1, j)
        parts.Add("(" & inner & ")") : strs.Add(False)
        i = j + 1 : Continue While
      End If
      If x.Kind = TK.Word AndAlso nx IsNot Nothing AndAlso nx.Kw("(") Then
        Dim j = Match(t, i + 1)
        Dim isStr = False
        Dim f = Func(x.Text, t, i + 2, j, isStr)
        If f IsNot Nothing Then
          parts.Add(f) : strs.Add(isStr)
          i = j + 1 : Continue While
        End If
      End If
      If x.Kw("TOP") AndAlso parts.Count > 0 AndAlso (parts.Last().Equals("SELECT", StringComparison.OrdinalIgnoreCase) OrElse parts.Last().Equals("DISTINCT", StringComparison.OrdinalIgnoreCase)) Then
        If nx.Kw("(") Then
          Dim j = Match(t, i + 1)
          limit = Xlate(t, i + 2, j) : i = j + 1
        Else
          limit = nx.Sql() : i += 2
        End If
        ' SQL Server accepts TOP n PERCENT; this stub only turns TOP into a LIMIT of n rows and
        ' rejects PERCENT with error 50000.
        If i < b AndAlso t(i).Kw("PERCENT") Then Throw New SqlFail(50000, "TOP PERCENT is not supported by the stand-in.")
        Continue While
      End If
      ' The locking hints NOLOCK, ROWLOCK, UPDLOCK and READPAST are dropped unread here, while SQL
      ' Server applies them to the locks it takes.
      If x.Kw("WITH") AndAlso nx IsNot Nothing AndAlso nx.Kw("(") AndAlso i + 2 < b AndAlso (t(i + 2).Kw("NOLOCK") OrElse t(i + 2).Kw("ROWLOCK") OrElse t(i + 2).Kw("UPDLOCK") OrElse t(i + 2).Kw("READPAST")) Then
        i = Match(t, i + 1) + 1 : Continue While
      End If
      If x.Kw("COLLATE") AndAlso nx IsNot Nothing Then
        ' Whatever collation is named is replaced by CI, unlike SQL Server, which compares with
        ' the collation named, case-sensitive ones included.
        parts.Add("COLLATE CI") : strs.Add(False)
        i += 2 : Continue While
      End If
      If x.Kw("CURRENT_TIMESTAMP") Then
        parts.Add(NowLocal) : strs.Add(False)
        i += 1 : Continue While
      End If
      If x.Kind = TK.Var AndAlso x.Text.StartsWith("@@") Then
        Select Case x.Text.ToUpperInvariant()
          Case "@@IDENTITY" : parts.Add("last_insert_rowid()")
          Case "@@ROWCOUNT" : parts.Add("changes()")
          ' Only 0 or 1 here, while SQL Server's @@TRANCOUNT counts each nested BEGIN TRANSACTION.
          Case "@@TRANCOUNT" : parts.Add(If(InTran, "1", "0"))
          Case "@@VERSION" : parts.Add("'Microsoft SQL Server 2019 (stand-in)'")
          Case "@@SERVERNAME" : parts.Add("'STANDIN'")
          ' A fixed 51 for every connection, where SQL Server returns each session's own id.
          Case "@@SPID" : parts.Add("51")
          ' Other @@ functions of SQL Server, such as @@ERROR, fail here with error 137.
          Case Else : Throw New SqlFail(137, "Must declare the scalar variable """ & x.Text & """.")
        End Select
        strs.Add(False)
        i += 1 : Continue While
      End If
      parts.Add(x.Sql())
      strs.Add(x.Kind = TK.Str)
      i += 1
    End While
    ' string + string becomes ||, decided from a literal or a text column next to it
    For k = 0 To parts.Count - 1
      If parts(k) = "+" AndAlso k > 0 AndAlso k + 1 < parts.Count Then
        If strs(k - 1) OrElse strs(k + 1) OrElse IsTextCol(parts(k - 1)) OrElse IsTextCol(parts(k + 1)) Then
          parts(k) = "||" : strs(k - 1) = True : strs(k + 1) = True
        End If
      End If
    Next
    Return String.Join(" ", parts) & If(limit Is Nothing, "", " LIMIT " & limit)
  End Function

  ' Names of the text and bit columns of the current database (reset to Nothing after a schema change).
  Private TextCols As HashSet(Of String)
  Private BitCols As HashSet(Of String)

  Private Sub LoadColumnKinds()
    If TextCols IsNot Nothing Then Return
    TextCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    BitCols = New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Using c = Conn().CreateCommand()
      c.CommandText = "SELECT p.name, p.type FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type='table'"
      Using r = c.ExecuteReader()
        While r.Read()
          Dim ty = r.GetString(1).ToLowerInvariant()
          If ty.Contains("char") OrElse ty.Contains("text") Then TextCols.Add(r.GetString(0))
          If ty = "bit" Then BitCols.Add(r.GetString(0))
        End While
      End Using
    End Using
  End Sub

  Private Function IsTextCol(piece As String) As Boolean
    Dim nm = piece.Trim("["c, "]"c)
    If nm = "" OrElse Not (Char.IsLetter(nm(0)) OrElse nm(0) = "_"c) Then Return False
    LoadColumnKinds()
    Return TextCols.Contains(nm)
  End Function

  ''' <summary>ISNULL(bitcol, 0) AS bitcol stays bit, as on SQL Server: an int result named like a bit column and holding only 0 and 1.</summary>
  Private Function LooksBit(name As String, rows As List(Of Object()), i As Integer) As Boolean
    If name = "" Then Return False
    LoadColumnKinds()
    Return BitCols.Contains(name) AndAlso rows.All(Function(r) Not TypeOf r(i) Is Long OrElse CLng(r(i)) = 0 OrElse CLng(r(i)) = 1)
  End Function

  Private Shared Function SqliteType(t As List(Of Tok)) As String
    Dim n = If(t.Count > 0, t(0).Text.ToLowerInvariant(), "")
    If CharTypes.Contains(n) OrElse n.Contains("date") OrElse n = "uniqueidentifier" OrElse n = "time" Then Return "TEXT"
    If n.Contains("int") OrElse n = "bit" Then Return "INTEGER"
    If n.Contains("binary") OrElse n = "image" Then Return "BLOB"
    Return "REAL"
  End Function

  ''' <summary>T-SQL function calls that SQLite spells differently; Nothing when the call stays as it is.</summary>
  Private Function Func(name As String, t As List(Of Tok), a As Integer, b As Integer, ByRef isStr As Boolean) As String
    Dim args = SplitList(t, a, b)
    Dim A0 = Function() Xlate(args(0), 0, args(0).Count)
    Dim A1 = Function() Xlate(args(1), 0, args(1).Count)
    Select Case name.ToUpperInvariant()
      Case "ISNULL" : Return "ifnull(" & A0() & ", " & A1() & ")"
      Case "LEN" : Return "length(rtrim(" & A0() & "))"
      Case "DATALENGTH" : Return "length(CAST(" & A0() & " AS BLOB))"
      Case "CHARINDEX" : Return "instr(" & A1() & ", " & A0() & ")"
      Case "SUBSTRING" : isStr = True : Return "substr(" & Xlate(t, a, b) & ")"
      Case "LEFT" : isStr = True : Return "substr(" & A0() & ", 1, " & A1() & ")"
      Case "RIGHT" : isStr = True : Return "substr(" & A0() & ", -(" & A1() & "))"
      Case "UPPER", "LOWER", "RTRIM", "LTRIM", "REPLACE" : isStr = True : Return name & "(" & Xlate(t, a, b) & ")"
      Case "GETDATE", "SYSDATETIME" : Return NowLocal
      Case "GETUTCDATE", "SYSUTCDATETIME" : Return "strftime('%Y-%m-%d %H:%M:%f','now')"
      Case "SCOPE_IDENTITY" : Return "last_insert_rowid()"
      Case "NEWID" : Return "upper(hex(randomblob(4))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(2))||'-'||hex(randomblob(6)))"
      Case "DB_NAME" : Return Lit(Db)
      Case "OBJECT_ID"
        Dim arg = If(args(0).Count = 1 AndAlso args(0)(0).Kind = TK.Str, Lit(Store.NormName(args(0)(0).Text)), "__normname(" & A0() & ")")
        Return "(SELECT object_id FROM [sys.objects] WHERE fullname = " & arg & ")"
      Case "CONVERT"
        Dim ty = SqliteType(args(0))
        isStr = ty = "TEXT"
        ' The optional third argument of CONVERT, the style, is ignored here, whereas SQL Server
        ' formats dates and numbers by it.
        Return "CAST(" & A1() & " AS " & ty & ")"
      Case "CAST"
        Dim k = args(0).FindLastIndex(Function(x) x.Kw("AS"))
        Dim ty = SqliteType(args(0).GetRange(k + 1, args(0).Count - k - 1))
        isStr = ty = "TEXT"
        Return "CAST(" & Xlate(args(0), 0, k) & " AS " & ty & ")"
      Case "YEAR" : Return "CAST(strftime('%Y'," & A0() & ") AS INTEGER)"
      Case "MONTH" : Return "CAST(strftime('%m'," & A0() & ") AS INTEGER)"
      Case "DAY" : Return "CAST(strftime('%d'," & A0() & ") AS INTEGER)"
      Case "DATEADD"
        Dim unit = DateUnit(args(0)(0).Text)
        Return "strftime('%Y-%m-%d %H:%M:%f', " & Xlate(args(2), 0, args(2).Count) & ", (" & A1() & ") || ' " & unit & "')"
      Case "DATEDIFF"
        Dim unit = DateUnit(args(0)(0).Text)
        Dim d1 = A1(), d2 = Xlate(args(2), 0, args(2).Count)
        Select Case unit
          Case "years" : Return "(CAST(strftime('%Y'," & d2 & ") AS INTEGER) - CAST(strftime('%Y'," & d1 & ") AS INTEGER))"
          Case "months" : Return "((CAST(strftime('%Y'," & d2 & ") AS INTEGER) - CAST(strftime('%Y'," & d1 & ") AS INTEGER)) * 12 + CAST(strftime('%m'," & d2 & ") AS INTEGER) - CAST(strftime('%m'," & d1 & ") AS INTEGER))"
          Case "days" : Return "CAST(julianday(date(" & d2 & ")) - julianday(date(" & d1 & ")) AS INTEGER)"
          ' Hours, minutes and seconds are rounded elapsed time here, while SQL Server counts the
          ' boundaries crossed: from 10:59 to 11:00 SQL Server gives 1 hour, but this gives
          ' round(1/60) = 0.
          Case "hours" : Return "CAST(round((julianday(" & d2 & ") - julianday(" & d1 & ")) * 24) AS INTEGER)"
          Case "minutes" : Return "CAST(round((julianday(" & d2 & ") - julianday(" & d1 & ")) * 1440) AS INTEGER)"
          Case Else : Return "CAST(round((julianday(" & d2 & ") - julianday(" & d1 & ")) * 86400) AS INTEGER)"
        End Select
    End Select
    Return Nothing
  End Function

  Private Shared Function DateUnit(p As String) As String
    Select Case p.ToLowerInvariant()
      Case "year", "yy", "yyyy" : Return "years"
      Case "month", "mm", "m" : Return "months"
      Case "hour", "hh" : Return "hours"
      Case "minute", "mi", "n" : Return "minutes"
      Case "second", "ss", "s" : Return "seconds"
      ' Any other unit, such as week or quarter, is taken as days, so DATEADD(week, 1, d) adds one
      ' day here but seven on SQL Server.
      Case Else : Return "days"
    End Select
  End Function

  ' ---------------------------------------------------------------- statements

  Private Sub Execute(s As List(Of Tok))
    Dim k = s(0).Text.ToUpperInvariant()
    Dim k1 = If(s.Count > 1, s(1).Text.ToUpperInvariant(), "")
    If s(0).Kind <> TK.Word Then Throw New SqlFail(102, "Incorrect syntax near '" & s(0).Text & "'.")
    Select Case k
      Case "SELECT", "WITH" : Query(X(s), s)
      Case "INSERT" : Insert(s)
      Case "UPDATE" : Dml(X(s), &HC5)
      Case "DELETE" : Delete(s)
      Case "TRUNCATE"
        Dim i = 2
        Dim tb = ReadName(s, i)
        NonQuery("DELETE FROM " & Q(tb))
        NonQuery("DELETE FROM sqlite_sequence WHERE name = " & Lit(tb) & " COLLATE NOCASE")
        DoneDdl()
      Case "CREATE", "ALTER"
        Dim i = 1
        Dim orAlter = False
        If k1 = "OR" Then orAlter = True : i = 3
        Dim what = s(i).Text.ToUpperInvariant()
        Select Case what
          Case "TABLE"
            If k = "CREATE" Then CreateTable(s, i + 1) Else AlterTable(s, i + 1)
          Case "VIEW" : CreateView(s, i + 1, If(orAlter, "or", k))
          Case "PROC", "PROCEDURE", "FUNCTION", "TRIGGER" : CreateProc(s, i + 1, If(orAlter, "or", k), If(what = "FUNCTION", "FN", If(what = "TRIGGER", "TR", "P")))
          Case "DATABASE"
            ' ALTER DATABASE changes nothing here, while SQL Server alters the database's
            ' settings.
            If k = "ALTER" Then DoneDdl() Else CreateDatabase(s)
          Case "INDEX", "UNIQUE", "CLUSTERED", "NONCLUSTERED" : CreateIndex(s)
          Case Else : Throw New SqlFail(343, "Unknown object type '" & s(i).Text & "' used in a CREATE, DROP, or ALTER statement.")
        End Select
      Case "DROP" : DropObject(s)
      Case "SET" : SetOption(s)
      Case "USE" : UseDb(s(1).Text)
      Case "BEGIN"
        BeginTran() : DoneDdl()
      Case "COMMIT", "ROLLBACK"
        EndTran(k = "COMMIT") : DoneDdl()
      ' PRINT sends no message here, unlike SQL Server, which returns its text to the client as an
      ' informational message.
      Case "PRINT", "RETURN" : DoneDdl()
      Case "EXEC", "EXECUTE" : ExecProc(s, 1)
      Case Else
        Dim bad = s.Skip(1).FirstOrDefault(Function(x) (x.Kind = TK.Op AndAlso Not ",=-.".Contains(x.Text)) OrElse
                                             (x.Kind = TK.Word AndAlso Not (x.Kw("NULL") OrElse x.Kw("DEFAULT") OrElse x.Kw("OUTPUT"))))
        If bad IsNot Nothing Then Throw New SqlFail(102, "Incorrect syntax near '" & bad.Text & "'.")
        If s(0).Pos = 0 OrElse k = "SP_RENAME" Then ExecProc(s, 0) Else Throw New SqlFail(102, "Incorrect syntax near '" & s(0).Text & "'.")
    End Select
  End Sub

  Private Function ObjectType(name As String) As String
    Dim r = Scalar("SELECT type FROM [sys.objects] WHERE fullname = " & Lit(name))
    Return If(r Is Nothing OrElse TypeOf r Is DBNull, Nothing, r.ToString())
  End Function

  Private Function IdentityCol(table As String) As String
    Dim sql = TryCast(Scalar("SELECT sql FROM main.sqlite_master WHERE type='table' AND name=" & Lit(table) & " COLLATE NOCASE"), String)
    If sql Is Nothing OrElse sql.IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) < 0 Then Return Nothing
    Return TryCast(Scalar("SELECT name FROM pragma_table_info(" & Lit(table) & ") WHERE pk=1"), String)
  End Function

  Private Function Columns(table As String) As List(Of String)
    Dim r As New List(Of String)
    Using c = Conn().CreateCommand()
      c.CommandText = "SELECT name FROM pragma_table_info(@t)"
      c.Parameters.AddWithValue("@t", table)
      Using rd = c.ExecuteReader()
        While rd.Read() : r.Add(rd.GetString(0)) : End While
      End Using
    End Using
    Return r
  End Function

  Private Sub Insert(s As List(Of Tok))
    Dim i = 1
    If i < s.Count AndAlso s(i).Kw("INTO") Then i += 1
    Dim table = ReadName(s, i)
    Dim ident = IdentityCol(table)
    Dim head = "INSERT INTO " & Q(table)
    If i < s.Count AndAlso s(i).Kw("(") AndAlso Not (i + 1 < s.Count AndAlso s(i + 1).Kw("SELECT")) Then
      Dim j = Match(s, i)
      Dim cols = SplitList(s, i + 1, j).Select(Function(c) c.Last().Text).ToList()
      If ident IsNot Nothing AndAlso cols.Any(Function(c) c.Equals(ident, StringComparison.OrdinalIgnoreCase)) AndAlso
         Not table.Equals(IdentityInsert, StringComparison.OrdinalIgnoreCase) Then
        Throw New SqlFail(544, "Cannot insert explicit value for identity column in table '" & table & "' when IDENTITY_INSERT is set to OFF.", True)
      End If
      Dml(head & " (" & String.Join(", ", cols.Select(Function(c) Q(c))) & ") " & Xlate(s, j + 1, s.Count), &HC3)
    ElseIf ident IsNot Nothing Then
      Dim cols = Columns(table).Where(Function(c) Not c.Equals(ident, StringComparison.OrdinalIgnoreCase))
      Dml(head & " (" & String.Join(", ", cols.Select(Function(c) Q(c))) & ") " & Xlate(s, i, s.Count), &HC3)
    Else
      Dml(head & " " & Xlate(s, i, s.Count), &HC3)
    End If
  End Sub

  Private Sub Delete(s As List(Of Tok))
    Dim i = 1
    Dim top As String = Nothing
    If s(i).Kw("TOP") Then
      If s(i + 1).Kw("(") Then
        Dim j = Match(s, i + 1)
        top = Xlate(s, i + 2, j) : i = j + 1
      Else
        top = s(i + 1).Sql() : i += 2
      End If
    End If
    If s(i).Kw("FROM") Then i += 1
    Dim table = ReadName(s, i)
    Dim rest = Xlate(s, i, s.Count)
    If top Is Nothing Then
      Dml("DELETE FROM " & Q(table) & " " & rest, &HC4)
    Else
      Dml("DELETE FROM " & Q(table) & " WHERE rowid IN (SELECT rowid FROM " & Q(table) & " " & rest & " LIMIT " & top & ")", &HC4)
    End If
  End Sub

  Private Sub UseDb(name As String)
    Dim found = Store.Find(name)
    If found Is Nothing Then Throw New SqlFail(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
    Dim old = Db
    Db = found
    TextCols = Nothing
    Out.EnvChange(1, found, old)
    Out.ErrorToken(5701, 0, "Changed database context to '" & found & "'.", True)
    DoneDdl()
  End Sub

  Private Sub CreateDatabase(s As List(Of Tok))
    Dim name = s(2).Text
    If InTran Then Throw New SqlFail(226, "CREATE DATABASE statement not allowed within multi-statement transaction.")
    If name.IndexOfAny("/\:*?""<>|".ToCharArray()) >= 0 OrElse name = "" Then Throw New SqlFail(102, "Incorrect syntax near '" & name & "'.")
    If Not Store.Create(name) Then Throw New SqlFail(1801, "Database '" & name & "' already exists. Choose a different database name.")
    DoneDdl()
  End Sub

  Private Sub SetOption(s As List(Of Tok))
    ' Only IDENTITY_INSERT and NOCOUNT take effect here: other SET options are accepted and
    ' ignored, and SET of a variable fails, where SQL Server applies both.
    Dim opt = s(1).Text.ToUpperInvariant()
    If opt = "IDENTITY_INSERT" Then
      Dim i = 2
      Dim table = ReadName(s, i)
      Dim isOn = s(i).Kw("ON")
      If ObjectType(table) <> "U" Then Throw New SqlFail(208, "Invalid object name '" & table & "'.")
      If IdentityCol(table) Is Nothing Then Throw New SqlFail(8106, "Table '" & table & "' does not have the identity property. Cannot perform SET operation.")
      If isOn Then
        If IdentityInsert IsNot Nothing AndAlso Not IdentityInsert.Equals(table, StringComparison.OrdinalIgnoreCase) Then
          Throw New SqlFail(8107, "IDENTITY_INSERT is already ON for table '" & Db & ".dbo." & IdentityInsert & "'. Cannot perform SET operation for table '" & table & "'.")
        End If
        IdentityInsert = table
      ElseIf table.Equals(IdentityInsert, StringComparison.OrdinalIgnoreCase) Then
        IdentityInsert = Nothing
      End If
    ElseIf opt = "NOCOUNT" Then
      NoCount = s(2).Kw("ON")
    ElseIf s(1).Kind = TK.Var Then
      Throw New SqlFail(50000, "Variables are not supported by the stand-in.")
    End If
  End Sub
End Class
