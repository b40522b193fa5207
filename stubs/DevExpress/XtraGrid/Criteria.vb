' Stand-in support: evaluates grid filter criteria such as "(TRIM([Name]) = 'a' OR [Id] In (1, 2)) AND IsFavorite = true".
Imports System.Globalization

Namespace DevExpress.XtraGrid

    ''' <summary>Parses a criteria string once and evaluates it against rows through a field reader.</summary>
    Friend Class Criteria
        Private ReadOnly _tokens As New List(Of String)
        Private _pos As Integer
        Private _getField As Func(Of String, Object)

        Public Sub New(text As String)
            Tokenize(If(text, ""))
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _tokens.Count = 0
            End Get
        End Property

        Public Function Matches(getField As Func(Of String, Object)) As Boolean
            If IsEmpty Then Return True
            _getField = getField
            _pos = 0
            Return Truth(ParseOr())
        End Function

        ''' <summary>
        ''' An unclosed quote or bracket is read to the end of the text, and a missing closing
        ''' parenthesis is taken as the end of the input; DevExpress's criteria parser throws on
        ''' such syntax errors instead.
        ''' </summary>
        Private Sub Tokenize(s As String)
            Dim i = 0
            While i < s.Length
                Dim c = s(i)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "'"c Then
                    Dim sb As New Text.StringBuilder("'")
                    i += 1
                    While i < s.Length
                        If s(i) = "'"c Then
                            If i + 1 < s.Length AndAlso s(i + 1) = "'"c Then
                                sb.Append("'"c) : i += 2 : Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(s(i)) : i += 1
                    End While
                    i += 1
                    _tokens.Add(sb.ToString())
                ElseIf c = "["c Then
                    Dim j = s.IndexOf("]"c, i)
                    If j < 0 Then j = s.Length
                    _tokens.Add("[" & s.Substring(i + 1, j - i - 1))
                    i = j + 1
                ElseIf "(),".IndexOf(c) >= 0 Then
                    _tokens.Add(c.ToString()) : i += 1
                ElseIf "=<>!".IndexOf(c) >= 0 Then
                    Dim j = i + 1
                    While j < s.Length AndAlso "=<>".IndexOf(s(j)) >= 0
                        j += 1
                    End While
                    _tokens.Add(s.Substring(i, j - i)) : i = j
                Else
                    Dim j = i
                    While j < s.Length AndAlso Not Char.IsWhiteSpace(s(j)) AndAlso "()[],'=<>!".IndexOf(s(j)) < 0
                        j += 1
                    End While
                    _tokens.Add(s.Substring(i, j - i)) : i = j
                End If
            End While
        End Sub

        Private Function Peek() As String
            Return If(_pos < _tokens.Count, _tokens(_pos), Nothing)
        End Function

        Private Function Take() As String
            Dim t = Peek()
            _pos += 1
            Return t
        End Function

        Private Function PeekIs(word As String) As Boolean
            Return String.Equals(Peek(), word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function ParseOr() As Object
            Dim left = ParseAnd()
            While PeekIs("or") OrElse PeekIs("||")
                Take()
                Dim right = ParseAnd()
                left = Truth(left) OrElse Truth(right)
            End While
            Return left
        End Function

        Private Function ParseAnd() As Object
            Dim left = ParseNot()
            While PeekIs("and") OrElse PeekIs("&&")
                Take()
                Dim right = ParseNot()
                left = Truth(left) AndAlso Truth(right)
            End While
            Return left
        End Function

        Private Function ParseNot() As Object
            If PeekIs("not") OrElse PeekIs("!") Then
                Take()
                Return Not Truth(ParseNot())
            End If
            Return ParseComparison()
        End Function

        Private Function ParseComparison() As Object
            Dim left = ParseOperand()
            Dim op = Peek()
            If op Is Nothing Then Return left
            Select Case op.ToLowerInvariant()
                Case "=", "==", "<>", "!=", "<", ">", "<=", ">="
                    Take()
                    Return Compare(left, ParseOperand(), op)
                Case "in"
                    Take()
                    Take() ' (
                    Dim found = False
                    While Peek() IsNot Nothing AndAlso Peek() <> ")"
                        If Peek() = "," Then Take() : Continue While
                        If ValuesEqualLoose(left, ParseOperand()) Then found = True
                    End While
                    Take() ' )
                    Return found
                Case "like"
                    Take()
                    Dim pattern = Convert.ToString(ParseOperand())
                    Dim rx = "^" & Text.RegularExpressions.Regex.Escape(pattern).Replace("%", ".*").Replace("_", ".") & "$"
                    Return Text.RegularExpressions.Regex.IsMatch(Convert.ToString(left), rx, Text.RegularExpressions.RegexOptions.IgnoreCase)
                Case "is"
                    Take()
                    Dim negate = PeekIs("not")
                    If negate Then Take()
                    Take() ' null
                    Dim isNull = left Is Nothing OrElse TypeOf left Is DBNull
                    Return If(negate, Not isNull, isNull)
            End Select
            Return left
        End Function

        Private Function ParseOperand() As Object
            Dim t = Take()
            If t Is Nothing Then Return Nothing
            If t = "(" Then
                Dim v = ParseOr()
                Take() ' )
                Return v
            End If
            If t.StartsWith("'") Then Return t.Substring(1)
            If t.StartsWith("[") Then Return _getField(t.Substring(1))
            Dim lower = t.ToLowerInvariant()
            If lower = "true" Then Return True
            If lower = "false" Then Return False
            If lower = "null" Then Return Nothing
            Dim d As Decimal
            If Decimal.TryParse(t, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
            If Peek() = "(" Then
                Take()
                Dim args As New List(Of Object)
                While Peek() IsNot Nothing AndAlso Peek() <> ")"
                    If Peek() = "," Then Take() : Continue While
                    args.Add(ParseOr())
                End While
                Take()
                Return CallFunction(lower, args)
            End If
            Return _getField(t)
        End Function

        Private Shared Function CallFunction(name As String, args As List(Of Object)) As Object
            Dim a = If(args.Count > 0, Convert.ToString(args(0)), "")
            Select Case name
                Case "trim" : Return a.Trim()
                Case "upper" : Return a.ToUpperInvariant()
                Case "lower" : Return a.ToLowerInvariant()
                Case "len" : Return a.Length
                Case "contains" : Return args.Count > 1 AndAlso a.IndexOf(Convert.ToString(args(1)), StringComparison.OrdinalIgnoreCase) >= 0
                Case "startswith" : Return args.Count > 1 AndAlso a.StartsWith(Convert.ToString(args(1)), StringComparison.OrdinalIgnoreCase)
                Case "isnullorempty" : Return String.IsNullOrEmpty(a)
            End Select
            Return Nothing
        End Function

        Private Shared Function Truth(v As Object) As Boolean
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return False
            If TypeOf v Is Boolean Then Return DirectCast(v, Boolean)
            Return Convert.ToBoolean(v, CultureInfo.InvariantCulture)
        End Function

        Private Shared Function ValuesEqualLoose(a As Object, b As Object) As Boolean
            Return Compare(a, b, "=")
        End Function

        Private Shared Function Compare(a As Object, b As Object, op As String) As Boolean
            If TypeOf a Is DBNull Then a = Nothing
            If TypeOf b Is DBNull Then b = Nothing
            Dim result As Integer
            If a Is Nothing OrElse b Is Nothing Then
                result = If(a Is Nothing, If(b Is Nothing, 0, -1), 1)
            ElseIf TypeOf a Is Boolean OrElse TypeOf b Is Boolean Then
                result = Truth(a).CompareTo(Truth(b))
            ElseIf IsNumber(a) AndAlso IsNumber(b) Then
                result = Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
            ElseIf TypeOf a Is Date AndAlso TypeOf b Is String Then
                result = DirectCast(a, Date).CompareTo(Date.Parse(DirectCast(b, String), CultureInfo.InvariantCulture))
            Else
                result = String.Compare(Convert.ToString(a, CultureInfo.InvariantCulture), Convert.ToString(b, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase)
            End If
            Select Case op
                Case "=", "==" : Return result = 0
                Case "<>", "!=" : Return result <> 0
                Case "<" : Return result < 0
                Case ">" : Return result > 0
                Case "<=" : Return result <= 0
                Case ">=" : Return result >= 0
            End Select
            Return False
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    Return True
            End Select
            Return False
        End Function
    End Class

End Namespace
