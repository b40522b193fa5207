' Stand-in for SQL Server: TDS 7.4 packets, tokens and typed values.
Imports System.IO
Imports System.Numerics
Imports System.Text

''' <summary>Type of one result column as sent in COLMETADATA.</summary>
Public Class ColType
  Public Name As String = ""
  Public Kind As String          ' int bigint bit float decimal datetime nvarchar nchar varbinary
  Public Size As Integer         ' characters (nvarchar, nchar) or bytes (varbinary); -1 = max
  Public Prec As Integer = 38
  Public Scale As Integer = 0
End Class

''' <summary>Builds one response message from tokens.</summary>
Public Class TdsOut
  Public Ms As New MemoryStream
  Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H0}

  Public Sub B(v As Integer)
    Ms.WriteByte(CByte(v And &HFF))
  End Sub
  Public Sub U16(v As Integer)
    B(v) : B(v >> 8)
  End Sub
  Public Sub I32(v As Integer)
    Ms.Write(BitConverter.GetBytes(v), 0, 4)
  End Sub
  Public Sub I64(v As Long)
    Ms.Write(BitConverter.GetBytes(v), 0, 8)
  End Sub
  Public Sub Bytes(b As Byte())
    Ms.Write(b, 0, b.Length)
  End Sub
  Public Sub BVarChar(s As String)
    B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
  End Sub
  Public Sub USVarChar(s As String)
    U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
  End Sub

  Public Sub EnvChange(type As Integer, newVal As String, oldVal As String)
    Dim body = Encoding.Unicode.GetBytes(newVal), old = Encoding.Unicode.GetBytes(oldVal)
    B(&HE3) : U16(3 + body.Length + old.Length) : B(type)
    B(newVal.Length) : Bytes(body) : B(oldVal.Length) : Bytes(old)
  End Sub

  Public Sub EnvChangeBin(type As Integer, newVal As Byte(), oldVal As Byte())
    B(&HE3) : U16(3 + newVal.Length + oldVal.Length) : B(type)
    B(newVal.Length) : Bytes(newVal) : B(oldVal.Length) : Bytes(oldVal)
  End Sub

  Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
    B(token) : U16(status) : U16(curCmd) : I64(count)
  End Sub

  Public Sub ErrorToken(number As Integer, severity As Integer, msg As String, Optional info As Boolean = False)
    Dim tmp As New TdsOut
    ' State is always 1, the server name is fixed, and the line number is always 1. SQL Server
    ' sends the real state and the failing line of the batch.
    tmp.I32(number) : tmp.B(1) : tmp.B(severity) : tmp.USVarChar(msg) : tmp.BVarChar("STANDIN") : tmp.BVarChar("") : tmp.I32(1)
    B(If(info, &HAB, &HAA)) : U16(CInt(tmp.Ms.Length)) : Bytes(tmp.Ms.ToArray())
  End Sub

  Public Sub LoginAck()
    Dim tmp As New TdsOut
    tmp.B(1) : tmp.Bytes({&H74, 0, 0, &H4}) : tmp.BVarChar("Microsoft SQL Server") : tmp.Bytes({15, 0, &H7, &HD0})
    B(&HAD) : U16(CInt(tmp.Ms.Length)) : Bytes(tmp.Ms.ToArray())
  End Sub

  Public Sub ReturnStatus(v As Integer)
    B(&H79) : I32(v)
  End Sub

  Public Sub ColMetadata(cols As List(Of ColType))
    B(&H81) : U16(cols.Count)
    For Each c In cols
      ' Every column is flagged nullable, even NOT NULL ones, which SQL Server marks as not
      ' nullable.
      I32(0) : U16(1) ' user type, flags: nullable
      Select Case c.Kind
        Case "int" : B(&H26) : B(4)
        Case "bigint" : B(&H26) : B(8)
        Case "bit" : B(&H68) : B(1)
        Case "float" : B(&H6D) : B(8)
        ' Decimals are always sent at the 17-byte length. SQL Server uses the shortest of 5, 9, 13
        ' or 17 bytes that fits the precision.
        Case "decimal" : B(&H6A) : B(17) : B(c.Prec) : B(c.Scale)
        Case "datetime" : B(&H6F) : B(8)
        Case "nchar" : B(&HEF) : U16(c.Size * 2) : Bytes(Collation)
        Case "nvarchar" : B(&HE7) : U16(If(c.Size < 0, &HFFFF, c.Size * 2)) : Bytes(Collation)
        Case "varbinary" : B(&HA5) : U16(If(c.Size < 0, &HFFFF, c.Size))
      End Select
      BVarChar(c.Name)
    Next
  End Sub

  Public Sub Row(cols As List(Of ColType), vals As Object())
    B(&HD1)
    For i = 0 To cols.Count - 1
      Value(cols(i), vals(i))
    Next
  End Sub

  Private Sub Plp(data As Byte())
    If data Is Nothing Then I64(-1) : Return
    I64(data.Length)
    If data.Length > 0 Then I32(data.Length) : Bytes(data)
    I32(0)
  End Sub

  Private Sub Value(c As ColType, v As Object)
    Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
    Select Case c.Kind
      Case "int", "bigint"
        If isNull Then B(0) : Return
        Dim l = ToInt64(v)
        If c.Kind = "int" Then
          If l > Integer.MaxValue OrElse l < Integer.MinValue Then Throw New SqlFail(8115, "Arithmetic overflow error converting expression to data type int.")
          B(4) : I32(CInt(l))
        Else
          B(8) : I64(l)
        End If
      Case "bit"
        If isNull Then B(0) : Return
        B(1) : B(If(ToInt64(v) <> 0, 1, 0))
      Case "float"
        If isNull Then B(0) : Return
        B(8) : Bytes(BitConverter.GetBytes(Convert.ToDouble(v, Globalization.CultureInfo.InvariantCulture)))
      Case "decimal"
        If isNull Then B(0) : Return
        Dim d = Convert.ToDecimal(v, Globalization.CultureInfo.InvariantCulture)
        Dim bi = New BigInteger(Math.Round(d * CDec(Math.Pow(10, c.Scale))))
        B(17) : B(If(bi.Sign < 0, 0, 1))
        Dim mag = BigInteger.Abs(bi).ToByteArray()
        Dim buf(15) As Byte
        Array.Copy(mag, buf, Math.Min(16, mag.Length))
        Bytes(buf)
      Case "datetime"
        If isNull Then B(0) : Return
        Dim t = ToDate(v)
        Dim days = CInt((t.Date - New DateTime(1900, 1, 1)).TotalDays)
        Dim ticks = CInt(Math.Round(t.TimeOfDay.TotalMilliseconds * 0.3))
        B(8) : I32(days) : I32(ticks)
      Case "nchar", "nvarchar"
        If isNull Then
          If c.Size < 0 Then I64(-1) Else U16(&HFFFF)
          Return
        End If
        Dim s = ToText(v)
        If c.Kind = "nchar" AndAlso s.Length < c.Size Then s = s.PadRight(c.Size)
        Dim data = Encoding.Unicode.GetBytes(s)
        If c.Size < 0 Then Plp(data) Else U16(data.Length) : Bytes(data)
      Case "varbinary"
        If isNull Then
          If c.Size < 0 Then I64(-1) Else U16(&HFFFF)
          Return
        End If
        Dim data = If(TypeOf v Is Byte(), DirectCast(v, Byte()), Encoding.UTF8.GetBytes(ToText(v)))
        If c.Size < 0 Then Plp(data) Else U16(data.Length) : Bytes(data)
    End Select
  End Sub

  Public Shared Function ToInt64(v As Object) As Long
    If TypeOf v Is Long Then Return CLng(v)
    If TypeOf v Is Double Then Return CLng(Math.Truncate(CDbl(v)))
    If TypeOf v Is Byte() Then Throw New SqlFail(257, "Implicit conversion from data type varbinary to int is not allowed.")
    Dim s = v.ToString().Trim()
    Dim l As Long
    If Long.TryParse(s, l) Then Return l
    If s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1
    If s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0
    Throw New SqlFail(245, "Conversion failed when converting the varchar value '" & s & "' to data type int.")
  End Function

  Public Shared Function ToText(v As Object) As String
    If TypeOf v Is Double Then Return CDbl(v).ToString("R", Globalization.CultureInfo.InvariantCulture)
    If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(DirectCast(v, Byte()))
    Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
  End Function

  Public Shared Function ToDate(v As Object) As DateTime
    Dim t As DateTime
    If DateTime.TryParse(ToText(v), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, t) Then Return t
    Throw New SqlFail(241, "Conversion failed when converting date and/or time from character string.")
  End Function
End Class

''' <summary>Reads request values: packets, login fields and RPC parameters.</summary>
Public Class TdsIn
  Public Data As Byte()
  Public Pos As Integer

  Public Sub New(d As Byte(), Optional p As Integer = 0)
    Data = d : Pos = p
  End Sub

  Public Function B() As Integer
    Pos += 1 : Return Data(Pos - 1)
  End Function
  Public Function U16() As Integer
    Pos += 2 : Return Data(Pos - 2) Or (CInt(Data(Pos - 1)) << 8)
  End Function
  Public Function I32() As Integer
    Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
  End Function
  Public Function I64() As Long
    Pos += 8 : Return BitConverter.ToInt64(Data, Pos - 8)
  End Function
  Public Function Take(n As Integer) As Byte()
    Dim r(n - 1) As Byte
    Array.Copy(Data, Pos, r, 0, n) : Pos += n
    Return r
  End Function
  Public Function Chars(n As Integer) As String
    Pos += n * 2 : Return Encoding.Unicode.GetString(Data, Pos - n * 2, n * 2)
  End Function

  Public Sub SkipAllHeaders()
    Pos += BitConverter.ToInt32(Data, Pos)
  End Sub

  Private Function Plp() As Byte()
    Dim total = I64()
    If total = -1 Then Return Nothing
    Dim ms As New MemoryStream
    Do
      Dim n = I32()
      If n = 0 Then Exit Do
      ms.Write(Data, Pos, n) : Pos += n
    Loop
    Return ms.ToArray()
  End Function

  Private Function LittleInt(bytes As Byte()) As Long
    Dim r As Long = 0
    For i = bytes.Length - 1 To 0 Step -1
      r = (r << 8) Or bytes(i)
    Next
    If bytes.Length < 8 AndAlso (bytes(bytes.Length - 1) And &H80) <> 0 Then r -= 1L << (8 * bytes.Length)
    Return r
  End Function

  ''' <summary>Reads TYPE_INFO and a value; returns a value for SQLite binding (Long, Double, String, Byte() or DBNull).</summary>
  Public Function TypedValue() As Object
    Dim t = B()
    Select Case t
      Case &H26, &H68 ' INTN, BITN
        B()
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        Return LittleInt(Take(n))
      Case &H30, &H34, &H38, &H7F, &H32 ' fixed INT1 INT2 INT4 INT8 BIT
        Dim n = If(t = &H30 OrElse t = &H32, 1, If(t = &H34, 2, If(t = &H38, 4, 8)))
        Return LittleInt(Take(n))
      Case &H6D, &H3E, &H3B ' FLTN, FLT8, FLT4
        Dim n = If(t = &H3E, 8, If(t = &H3B, 4, 0))
        If t = &H6D Then B() : n = B()
        If n = 0 Then Return DBNull.Value
        Return If(n = 4, CDbl(BitConverter.ToSingle(Take(4), 0)), BitConverter.ToDouble(Take(8), 0))
      Case &H6E ' MONEYN
        B()
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        ' money values become Double here, so large amounts can lose exact cents, which SQL
        ' Server's money type keeps.
        If n = 4 Then Return I32() / 10000.0
        Dim hi = CLng(I32()), lo = CLng(CUInt(I32() And &HFFFFFFFFL))
        Return ((hi << 32) Or lo) / 10000.0
      Case &H6A, &H6C ' DECIMALN, NUMERICN
        B() : B()
        Dim scale = B()
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        Dim sign = B()
        Dim mag = New BigInteger(Take(n - 1).Concat({CByte(0)}).ToArray())
        Dim d = CDec(mag) / CDec(Math.Pow(10, scale))
        If sign = 0 Then d = -d
        ' Decimals with a scale come back as Double, so digits beyond a double's precision are
        ' lost. SQL Server keeps the exact value.
        If scale = 0 Then Return CLng(d)
        Return CDbl(d)
      Case &H6F, &H3D ' DATETIMN, DATETIME
        Dim n = 8
        If t = &H6F Then B() : n = B()
        If n = 0 Then Return DBNull.Value
        Dim base = New DateTime(1900, 1, 1)
        If n = 4 Then
          Dim days = U16(), mins = U16()
          Return Fmt(base.AddDays(days).AddMinutes(mins))
        End If
        Dim dd = I32(), tt = I32()
        Return Fmt(base.AddDays(dd).AddMilliseconds(Math.Round(tt / 0.3)))
      Case &H28 ' DATEN
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        Return Fmt(New DateTime(1, 1, 1).AddDays(LittleInt(Take(3).Concat({CByte(0)}).ToArray())))
      Case &H2A, &H29, &H2B ' DATETIME2N, TIMEN, DATETIMEOFFSETN
        Dim scale = B()
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        Dim tlen = If(scale <= 2, 3, If(scale <= 4, 4, 5))
        Dim units = LittleInt(Take(tlen).Concat({CByte(0), CByte(0), CByte(0), CByte(0)}).ToArray())
        Dim time = TimeSpan.FromTicks(units * CLng(Math.Pow(10, 7 - scale)))
        If t = &H29 Then Return time.ToString()
        Dim days = LittleInt(Take(3).Concat({CByte(0)}).ToArray())
        ' The two-byte offset is read and discarded, so a datetimeoffset arrives as its UTC date
        ' and time with no offset.
        If t = &H2B Then Take(2)
        Return Fmt(New DateTime(1, 1, 1).AddDays(days).Add(time))
      Case &H24 ' GUID
        B()
        Dim n = B()
        If n = 0 Then Return DBNull.Value
        Return New Guid(Take(16)).ToString().ToUpperInvariant()
      Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR NCHAR VARCHAR CHAR
        Dim max = U16()
        Take(5)
        Dim raw As Byte()
        If max = &HFFFF Then
          raw = Plp()
        Else
          Dim n = U16()
          raw = If(n = &HFFFF, Nothing, Take(n))
        End If
        If raw Is Nothing Then Return DBNull.Value
        ' char and varchar bytes are decoded as Latin-1, whatever the five collation bytes skipped
        ' above say. SQL Server uses the collation's code page.
        Return If(t = &HE7 OrElse t = &HEF, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
      Case &HA5, &HAD ' VARBINARY BINARY
        Dim max = U16()
        If max = &HFFFF Then
          Dim raw = Plp()
          Return If(raw Is Nothing, CObj(DBNull.Value), raw)
        End If
        Dim n = U16()
        If n = &HFFFF Then Return DBNull.Value
        Return Take(n)
      Case &H22, &H23, &H63 ' IMAGE TEXT NTEXT
        I32()
        If t <> &H22 Then Take(5)
        Dim n = I32()
        If n = -1 Then Return DBNull.Value
        Dim raw = Take(n)
        If t = &H22 Then Return raw
        Return If(t = &H63, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
      Case Else
        Throw New SqlFail(8009, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & t.ToString("X2") & " is not supported by the stand-in.")
    End Select
  End Function

  Public Shared Function Fmt(t As DateTime) As String
    Return t.ToString("yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
  End Function
End Class
