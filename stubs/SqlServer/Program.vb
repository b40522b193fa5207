' Stand-in for SQL Server: listens on 127.0.0.1 and answers the TDS 7.4 requests of SqlClient.
' Usage: SqlServerStandIn [port] [data folder]; each database is one SQLite file in the folder.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module Program
  Private Const PacketSize = 4096

  Sub Main(args As String())
    Dim port = If(args.Length > 0, CInt(args(0)), 1433)
    Store.DataDir = Path.GetFullPath(If(args.Length > 1, args(1), "sqldata"))
    Directory.CreateDirectory(Store.DataDir)
    Store.Create("master")
    Dim listener As New TcpListener(IPAddress.Loopback, port)
    listener.Start()
    Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", data in " & Store.DataDir)
    Do
      Dim client = listener.AcceptTcpClient()
      Dim th As New Thread(Sub() Serve(client)) With {.IsBackground = True}
      th.Start()
    Loop
  End Sub

  Private Function ReadFull(st As Stream, n As Integer) As Byte()
    Dim buf(n - 1) As Byte
    Dim got = 0
    While got < n
      Dim r = st.Read(buf, got, n - got)
      If r <= 0 Then Return Nothing
      got += r
    End While
    Return buf
  End Function

  ''' <summary>Reads packets up to end-of-message; returns the payload, its type and the first packet's status.</summary>
  Private Function ReadMessage(st As Stream, ByRef type As Integer, ByRef status As Integer) As Byte()
    Dim ms As New MemoryStream
    Dim first = True
    Do
      Dim h = ReadFull(st, 8)
      If h Is Nothing Then Return Nothing
      Dim len = (CInt(h(2)) << 8) Or h(3)
      If first Then type = h(0) : status = h(1) : first = False
      Dim body = ReadFull(st, len - 8)
      If body Is Nothing Then Return Nothing
      ms.Write(body, 0, body.Length)
      If (h(1) And 1) <> 0 Then Exit Do
    Loop
    Return ms.ToArray()
  End Function

  Private Sub Send(st As Stream, data As Byte())
    Dim pos = 0, id = 1
    Do
      Dim n = Math.Min(PacketSize - 8, data.Length - pos)
      Dim last = pos + n >= data.Length
      Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 51, CByte(id And &HFF), 0}
      Dim pkt(n + 7) As Byte
      Array.Copy(h, pkt, 8)
      Array.Copy(data, pos, pkt, 8, n)
      st.Write(pkt, 0, pkt.Length)
      pos += n : id += 1
      If last Then Exit Do
    Loop
    st.Flush()
  End Sub

  Private Sub Serve(client As TcpClient)
    Dim s As New Session()
    Try
      Using client
        client.NoDelay = True
        Dim st = client.GetStream()
        Do
          Dim type = 0, status = 0
          Dim msg = ReadMessage(st, type, status)
          If msg Is Nothing Then Exit Do
          s.Out = New TdsOut
          If (status And 8) <> 0 Then s.Reset()
          Dim keep = True
          Select Case type
            Case &H12 : PreLogin(s.Out)
            Case &H10 : keep = Login(s, msg)
            Case &H1
              Dim inp As New TdsIn(msg)
              inp.SkipAllHeaders()
              s.RunBatch(Encoding.Unicode.GetString(msg, inp.Pos, msg.Length - inp.Pos), Nothing, False)
            Case &H3 : Rpc(s, msg)
            Case &HE : Tm(s, msg)
            Case &H6 : s.Out.Done(&HFD, &H20, 0, 0)
            Case Else
              s.Out.ErrorToken(4002, 16, "The incoming tabular data stream (TDS) protocol stream is incorrect.")
              s.Out.Done(&HFD, 2, 0, 0)
          End Select
          Send(st, s.Out.Ms.ToArray())
          If Not keep Then Exit Do
        Loop
      End Using
    Catch ex As IOException
    Catch ex As Exception
      Console.Error.WriteLine(ex.ToString())
    Finally
      s.Close()
    End Try
  End Sub

  Private Sub PreLogin(o As TdsOut)
    ' VERSION, ENCRYPTION (not supported: no TLS), INSTOPT, THREADID, MARS
    Dim opts = {(0, New Byte() {15, 0, 7, &HD0, 0, 0}), (1, New Byte() {2}), (2, New Byte() {0}), (3, New Byte() {}), (4, New Byte() {0})}
    Dim offset = opts.Length * 5 + 1
    For Each op In opts
      o.B(op.Item1) : o.B(offset >> 8) : o.B(offset) : o.B(op.Item2.Length >> 8) : o.B(op.Item2.Length)
      offset += op.Item2.Length
    Next
    o.B(&HFF)
    For Each op In opts
      o.Bytes(op.Item2)
    Next
  End Sub

  ''' <summary>Accepts any SQL login; fails only when the requested database does not exist.</summary>
  Private Function Login(s As Session, msg As Byte()) As Boolean
    Dim ib = msg(68) Or (CInt(msg(69)) << 8), cch = msg(70) Or (CInt(msg(71)) << 8)
    Dim want = If(cch > 0, Encoding.Unicode.GetString(msg, ib, cch * 2), "master")
    Dim found = Store.Find(want)
    If found Is Nothing Then
      s.Out.ErrorToken(4060, 11, "Cannot open database """ & want & """ requested by the login. The login failed.")
      s.Out.ErrorToken(18456, 14, "Login failed for user 'sa'.")
      s.Out.Done(&HFD, 2, 0, 0)
      Return False
    End If
    s.Db = found : s.LoginDb = found
    s.Out.EnvChange(1, found, "master")
    s.Out.EnvChangeBin(7, TdsOut.Collation, {})
    s.Out.LoginAck()
    s.Out.EnvChange(4, PacketSize.ToString(), PacketSize.ToString())
    s.Out.Done(&HFD, 0, 0, 0)
    Return True
  End Function

  Private Sub Rpc(s As Session, msg As Byte())
    Try
      Dim inp As New TdsIn(msg)
      inp.SkipAllHeaders()
      Dim nameLen = inp.U16()
      Dim name As String
      If nameLen = &HFFFF Then
        Dim id = inp.U16()
        ' Of the procedure ids SQL Server accepts, only 10 (sp_executesql) is known here.
        If id <> 10 Then Throw New SqlFail(2812, "Could not find stored procedure with id " & id & ".")
        name = "sp_executesql"
      Else
        name = inp.Chars(nameLen)
      End If
      inp.U16()
      Dim args As New List(Of KeyValuePair(Of String, Object))
      While inp.Pos < msg.Length AndAlso msg(inp.Pos) <> &HFF AndAlso msg(inp.Pos) <> &H80
        Dim pn = inp.Chars(inp.B())
        inp.B()
        args.Add(New KeyValuePair(Of String, Object)(pn, inp.TypedValue()))
      End While
      If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
        Dim p As New Dictionary(Of String, Object)
        For Each a In args.Skip(2)
          p(a.Key.ToLowerInvariant()) = a.Value
        Next
        s.RunBatch(CStr(args(0).Value), p, True)
      Else
        s.RunProc(name, args)
      End If
    Catch f As SqlFail
      s.Out.ErrorToken(f.Number, f.Severity, f.Message)
      s.Finish(True, True)
    End Try
  End Sub

  ''' <summary>Transaction manager requests: begin, commit, rollback.</summary>
  Private Sub Tm(s As Session, msg As Byte())
    Dim inp As New TdsIn(msg)
    inp.SkipAllHeaders()
    Dim req = inp.U16()
    Try
      Select Case req
        Case 5 : s.BeginTran()
        Case 7, 8
          ' The transaction or savepoint name is read and discarded, so a rollback always ends the
          ' whole transaction rather than going back to a savepoint.
          inp.Chars(inp.B())
          Dim flags = inp.B()
          s.EndTran(req = 7)
          If (flags And 1) <> 0 Then s.BeginTran()
        ' Other request types, such as those for distributed transactions, are refused here with
        ' error 8522.
        Case Else : Throw New SqlFail(8522, "Distributed transactions are not supported by the stand-in.")
      End Select
      s.Out.Done(&HFD, 0, 0, 0)
    Catch f As SqlFail
      s.Out.ErrorToken(f.Number, f.Severity, f.Message)
      s.Out.Done(&HFD, 2, 0, 0)
    End Try
  End Sub
End Module
