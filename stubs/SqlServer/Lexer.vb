' Stand-in for SQL Server: splits T-SQL text into tokens for the translator.
Imports System.Text

Public Enum TK
  Word    ' keyword or plain name
  Ident   ' [bracketed] or "quoted" name; Text holds the bare name
  Str     ' string literal; Text holds the value
  Num     ' number or X'..' blob literal
  Var     ' @name or @@name
  Op      ' punctuation and operators
End Enum

Public Class Tok
  Public Kind As TK
  Public Text As String
  Public Pos As Integer
  Public EndPos As Integer

  Public Sub New(k As TK, t As String, p As Integer, e As Integer)
    Kind = k : Text = t : Pos = p : EndPos = e
  End Sub

  Public Function Kw(w As String) As Boolean
    Return (Kind = TK.Word OrElse Kind = TK.Op) AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
  End Function

  Public ReadOnly Property IsName As Boolean
    Get
      Return Kind = TK.Word OrElse Kind = TK.Ident
    End Get
  End Property

  ''' <summary>The token as SQLite text.</summary>
  Public Function Sql() As String
    Select Case Kind
      Case TK.Ident : Return "[" & Text & "]"
      Case TK.Str : Return "'" & Text.Replace("'", "''") & "'"
      Case TK.Var : Return Text.ToLowerInvariant()
      Case Else : Return Text
    End Select
  End Function

  Public Overrides Function ToString() As String
    Return Sql()
  End Function
End Class

Public Module Lexer
  Public Function Lex(s As String) As List(Of Tok)
    Dim r As New List(Of Tok)
    Dim i = 0, n = s.Length
    While i < n
      Dim c = s(i)
      If Char.IsWhiteSpace(c) Then
        i += 1
      ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
        While i < n AndAlso s(i) <> vbLf(0) : i += 1 : End While
      ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
        Dim e = s.IndexOf("*/", i + 2)
        i = If(e < 0, n, e + 2)
      ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
        Dim st = i
        If c <> "'"c Then i += 1
        Dim sb As New StringBuilder
        i += 1
        Do
          If i >= n Then Throw New SqlFail(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
          If s(i) = "'"c Then
            If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue Do
            i += 1 : Exit Do
          End If
          sb.Append(s(i)) : i += 1
        Loop
        r.Add(New Tok(TK.Str, sb.ToString(), st, i))
      ElseIf c = "["c OrElse c = """"c Then
        Dim close = If(c = "["c, "]"c, """"c)
        Dim st = i
        Dim sb As New StringBuilder
        i += 1
        Do
          If i >= n Then Throw New SqlFail(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
          If s(i) = close Then
            If i + 1 < n AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue Do
            i += 1 : Exit Do
          End If
          sb.Append(s(i)) : i += 1
        Loop
        r.Add(New Tok(TK.Ident, sb.ToString(), st, i))
      ElseIf c = "@"c Then
        Dim st = i
        i += 1
        While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : End While
        r.Add(New Tok(TK.Var, s.Substring(st, i - st), st, i))
      ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
        Dim st = i
        i += 2
        While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
        Dim hex = s.Substring(st + 2, i - st - 2)
        If hex.Length Mod 2 = 1 Then hex = "0" & hex
        r.Add(New Tok(TK.Num, "X'" & hex & "'", st, i))
      ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
        Dim st = i
        While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
        If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) Then
          i += 1
          If i < n AndAlso (s(i) = "+"c OrElse s(i) = "-"c) Then i += 1
          While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
        End If
        r.Add(New Tok(TK.Num, s.Substring(st, i - st), st, i))
      ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
        Dim st = i
        While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse "_@#$".IndexOf(s(i)) >= 0) : i += 1 : End While
        r.Add(New Tok(TK.Word, s.Substring(st, i - st), st, i))
      Else
        Dim two = If(i + 1 < n, s.Substring(i, 2), "")
        If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "||" Then
          r.Add(New Tok(TK.Op, two, i, i + 2)) : i += 2
        Else
          r.Add(New Tok(TK.Op, c.ToString(), i, i + 1)) : i += 1
        End If
      End If
    End While
    Return r
  End Function
End Module

''' <summary>An error reported to the client as SQL Server would report it.</summary>
Public Class SqlFail
  Inherits Exception
  Public Number As Integer
  Public Severity As Byte = 16
  ''' <summary>True when SQL Server would end only the statement, not the batch.</summary>
  Public StatementOnly As Boolean

  Public Sub New(num As Integer, msg As String, Optional stmtOnly As Boolean = False)
    MyBase.New(msg)
    Number = num : StatementOnly = stmtOnly
  End Sub
End Class
