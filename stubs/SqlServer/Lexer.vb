' Stand-in for SQL Server (not the real server): the T-SQL tokenizer. A batch becomes a list of
' tokens in which every parenthesised part is one Group token holding its own list.

Friend Enum TK
    Word    ' keyword or plain identifier
    Name    ' [quoted] or "quoted" identifier
    Str     ' string literal ('..' or N'..')
    Num
    Var     ' @name or @@name
    Op
    Group   ' ( ... )
End Enum

Friend Class Tok
    Public Kind As TK
    Public Text As String
    Public IsN As Boolean
    Public Items As List(Of Tok)

    Public Sub New(k As TK, t As String, Optional items As List(Of Tok) = Nothing)
        Kind = k : Text = t : Me.Items = items
    End Sub

    Public Function IsWord(ParamArray words() As String) As Boolean
        If Kind <> TK.Word Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public Function IsOp(o As String) As Boolean
        Return Kind = TK.Op AndAlso Text = o
    End Function

    Public ReadOnly Property IsIdent As Boolean
        Get
            Return Kind = TK.Word OrElse Kind = TK.Name
        End Get
    End Property

    Public ReadOnly Property Upper As String
        Get
            Return If(Kind = TK.Word, Text.ToUpperInvariant(), "")
        End Get
    End Property
End Class

Friend Module Lexer

    Public Function Parse(sql As String) As List(Of Tok)
        Dim i As Integer = 0
        Return Read(sql, i, False)
    End Function

    Private Function Read(s As String, ByRef i As Integer, inGroup As Boolean) As List(Of Tok)
        Dim list As New List(Of Tok)
        While i < s.Length
            Dim c As Char = s(i)
            Dim n As Char = If(i + 1 < s.Length, s(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso n = "-"c Then
                While i < s.Length AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso n = "*"c Then
                Dim e As Integer = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, s.Length, e + 2)
            ElseIf c = "("c Then
                i += 1
                list.Add(New Tok(TK.Group, "", Read(s, i, True)))
            ElseIf c = ")"c Then
                If Not inGroup Then Throw Errors.Make(102, "Incorrect syntax near ')'.")
                i += 1
                Return list
            ElseIf (c = "N"c OrElse c = "n"c) AndAlso n = "'"c Then
                i += 1
                Dim t As Tok = ReadQuoted(s, i, "'"c, "'"c, TK.Str)
                t.IsN = True
                list.Add(t)
            ElseIf c = "'"c Then
                list.Add(ReadQuoted(s, i, "'"c, "'"c, TK.Str))
            ElseIf c = "["c Then
                list.Add(ReadQuoted(s, i, "["c, "]"c, TK.Name))
            ElseIf c = """"c Then
                ' Double quotes always mark an identifier here, while SQL Server does so only
                ' under QUOTED_IDENTIFIER ON and reads them as a string literal when it is OFF.
                list.Add(ReadQuoted(s, i, """"c, """"c, TK.Name))
            ElseIf c = "@"c Then
                Dim st As Integer = i
                i += 1
                If i < s.Length AndAlso s(i) = "@"c Then i += 1
                While i < s.Length AndAlso IsWordChar(s(i)) : i += 1 : End While
                list.Add(New Tok(TK.Var, s.Substring(st, i - st)))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(n)) Then
                Dim st As Integer = i
                If c = "0"c AndAlso (n = "x"c OrElse n = "X"c) Then
                    i += 2
                    While i < s.Length AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                    list.Add(New Tok(TK.Num, "X'" & s.Substring(st + 2, i - st - 2) & "'"))
                Else
                    While i < s.Length AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                    If i < s.Length AndAlso (s(i) = "e"c OrElse s(i) = "E"c) Then
                        i += 1
                        If i < s.Length AndAlso (s(i) = "+"c OrElse s(i) = "-"c) Then i += 1
                        While i < s.Length AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                    End If
                    list.Add(New Tok(TK.Num, s.Substring(st, i - st)))
                End If
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                Dim st As Integer = i
                While i < s.Length AndAlso (IsWordChar(s(i)) OrElse s(i) = "$"c) : i += 1 : End While
                list.Add(New Tok(TK.Word, s.Substring(st, i - st)))
            Else
                Dim two As String = c & n
                ' Of T-SQL's compound assignment operators, only += and -= become one token; *=,
                ' /=, %=, &=, ^= and |= come out as two Op tokens.
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse
                   two = "+=" OrElse two = "-=" OrElse two = "||" Then
                    list.Add(New Tok(TK.Op, two))
                    i += 2
                Else
                    list.Add(New Tok(TK.Op, c.ToString()))
                    i += 1
                End If
            End If
        End While
        If inGroup Then Throw Errors.Make(102, "Incorrect syntax: missing ')'.")
        Return list
    End Function

    Private Function IsWordChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "@"c
    End Function

    Private Function ReadQuoted(s As String, ByRef i As Integer, open As Char, close As Char, kind As TK) As Tok
        Dim sb As New StringBuilder
        i += 1
        While True
            If i >= s.Length Then
                Throw Errors.Make(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
            End If
            If s(i) = close Then
                If i + 1 < s.Length AndAlso s(i + 1) = close Then
                    sb.Append(close)
                    i += 2
                Else
                    i += 1
                    Exit While
                End If
            Else
                sb.Append(s(i))
                i += 1
            End If
        End While
        Return New Tok(kind, sb.ToString())
    End Function

    ''' <summary>Writes tokens back as text: SQLite's form, or T-SQL's when tsql is set.</summary>
    Public Function Emit(toks As IEnumerable(Of Tok), Optional tsql As Boolean = False) As String
        Dim sb As New StringBuilder
        Dim prev As Tok = Nothing
        For Each t In toks
            If prev IsNot Nothing AndAlso Not t.IsOp(",") AndAlso Not (t.Kind = TK.Group AndAlso prev.IsIdent) Then sb.Append(" "c)
            prev = t
            Select Case t.Kind
                Case TK.Name
                    sb.Append(If(tsql, "[" & t.Text.Replace("]", "]]") & "]", QuoteName(t.Text)))
                Case TK.Str
                    If tsql AndAlso t.IsN Then sb.Append("N"c)
                    sb.Append("'"c).Append(t.Text.Replace("'", "''")).Append("'"c)
                Case TK.Var
                    sb.Append(If(tsql, t.Text, "@" & VarKey(t.Text)))
                Case TK.Group
                    sb.Append("("c).Append(Emit(t.Items, tsql)).Append(")"c)
                Case Else
                    sb.Append(t.Text)
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>An identifier quoted for SQLite.</summary>
    Public Function QuoteName(name As String) As String
        If name.Contains("]") Then Return """" & name.Replace("""", """""") & """"
        Return "[" & name & "]"
    End Function

    ''' <summary>T-SQL variable names ignore case and an absent @; this is the key they are bound by.</summary>
    Public Function VarKey(name As String) As String
        Return name.TrimStart("@"c).ToLowerInvariant()
    End Function

    ''' <summary>Splits a token list at its top-level commas.</summary>
    Public Function SplitCommas(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim parts As New List(Of List(Of Tok))
        Dim cur As New List(Of Tok)
        For Each t In toks
            If t.IsOp(",") Then
                parts.Add(cur)
                cur = New List(Of Tok)
            Else
                cur.Add(t)
            End If
        Next
        If cur.Count > 0 OrElse parts.Count > 0 Then parts.Add(cur)
        Return parts
    End Function
End Module
