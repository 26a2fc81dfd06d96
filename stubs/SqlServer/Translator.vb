' Stand-in for SQL Server (not the real server): rewrites the T-SQL of one statement or expression
' into SQLite's dialect: [names], N'..', dbo. and three-part names, master.sys.databases, TOP,
' + on text, ISNULL, GETDATE, LEN, LEFT, RIGHT, CHARINDEX, CAST/CONVERT, SCOPE_IDENTITY, QUOTENAME,
' OBJECT_ID, DB_ID and the user functions stored in the database (expanded in place).

Friend Class Translator
    Private ReadOnly S As Session
    ''' <summary>Variables the statement reads, by VarKey.</summary>
    Public ReadOnly Used As New HashSet(Of String)
    ''' <summary>Other databases the statement names (three-part names).</summary>
    Public ReadOnly Schemas As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Public UsesSysDatabases As Boolean
    Private Depth As Integer

    Private Shared ReadOnly StringFns As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "LTRIM", "RTRIM", "TRIM", "SUBSTR", "UPPER", "LOWER", "REPLACE", "CHAR", "NCHAR", "SPACE", "STR", "REPLICATE", "REVERSE", "HEX", "QUOTE", "PRINTF"}
    Private Shared ReadOnly NotOperand As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "WHERE", "AND", "OR", "NOT", "ON", "THEN", "ELSE", "WHEN", "IN", "IS", "AS", "BY", "SET", "LIKE", "BETWEEN",
        "CASE", "RETURN", "DISTINCT", "HAVING", "FROM", "JOIN", "EXISTS", "VALUES", "TOP"}

    Public Sub New(session As Session)
        S = session
    End Sub

    Public Function Sql(toks As List(Of Tok)) As String
        Return Emit(Rewrite(toks))
    End Function

    Private Shared Function W(text As String) As Tok
        Return New Tok(TK.Word, text)
    End Function
    Private Shared Function O(text As String) As Tok
        Return New Tok(TK.Op, text)
    End Function
    Private Shared Function G(items As List(Of Tok)) As Tok
        Return New Tok(TK.Group, "", items)
    End Function
    Private Shared Function Str(text As String) As Tok
        Return New Tok(TK.Str, text)
    End Function

    ''' <summary>GETDATE(): the local time, in the text form that DATETIME columns hold.</summary>
    Public Shared Function NowToks() As List(Of Tok)
        Return New List(Of Tok) From {W("strftime"), G(New List(Of Tok) From {Str("%Y-%m-%d %H:%M:%f"), O(","), Str("now"), O(","), Str("localtime")})}
    End Function

    Public Function Rewrite(src As List(Of Tok)) As List(Of Tok)
        Dim out As New List(Of Tok)
        Dim limit As List(Of Tok) = Nothing
        Dim i As Integer = 0
        While i < src.Count
            Dim t As Tok = src(i)
            Select Case t.Kind
                Case TK.Group
                    out.Add(G(Rewrite(t.Items)))
                    i += 1
                Case TK.Var
                    out.Add(VarTok(t.Text))
                    i += 1
                Case TK.Str, TK.Num, TK.Op
                    out.Add(t)
                    i += 1
                Case Else
                    If t.Kind = TK.Word Then
                        Dim u As String = t.Upper
                        If u = "TOP" AndAlso i > 0 AndAlso src(i - 1).IsWord("SELECT", "DISTINCT", "ALL") AndAlso i + 1 < src.Count Then
                            i += 1
                            Dim n As List(Of Tok) = If(src(i).Kind = TK.Group, Rewrite(src(i).Items), New List(Of Tok) From {src(i)})
                            i += 1
                            ' TOP n PERCENT sets no LIMIT here, so every row comes back, and WITH
                            ' TIES is skipped; SQL Server returns that share of the rows and, with
                            ' TIES, also the rows tied with the last one.
                            Dim percent As Boolean = i < src.Count AndAlso src(i).IsWord("PERCENT")
                            If percent Then i += 1
                            If i + 1 < src.Count AndAlso src(i).IsWord("WITH") AndAlso src(i + 1).IsWord("TIES") Then i += 2
                            If Not percent Then limit = n
                            Continue While
                        ElseIf u = "COLLATE" Then
                            ' A COLLATE clause and its collation name are dropped, so the named
                            ' collation is not applied, unlike SQL Server.
                            i += 2
                            Continue While
                        ElseIf u = "CURRENT_TIMESTAMP" Then
                            out.AddRange(NowToks())
                            i += 1
                            Continue While
                        ElseIf u = "WITH" AndAlso i + 1 < src.Count AndAlso src(i + 1).Kind = TK.Group AndAlso
                               src(i + 1).Items.All(Function(x) x.IsOp(",") OrElse x.IsWord("NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "TABLOCK", "NOEXPAND")) Then
                            ' Table hints such as NOLOCK are dropped and have no effect on locking
                            ' here, unlike SQL Server.
                            i += 2
                            Continue While
                        End If
                    End If
                    Dim parts As New List(Of Tok) From {t}
                    Dim j As Integer = i + 1
                    While j + 1 < src.Count AndAlso src(j).IsOp(".")
                        If src(j + 1).IsIdent Then
                            parts.Add(src(j + 1))
                            j += 2
                        ElseIf src(j + 1).IsOp(".") AndAlso j + 2 < src.Count AndAlso src(j + 2).IsIdent Then
                            parts.Add(W("dbo"))
                            parts.Add(src(j + 2))
                            j += 3
                        Else
                            Exit While
                        End If
                    End While
                    i = j
                    If i < src.Count AndAlso src(i).Kind = TK.Group Then
                        out.AddRange(CallOf(parts, src(i).Items))
                        i += 1
                    Else
                        out.AddRange(NameToks(parts))
                    End If
            End Select
        End While
        ConcatPass(out)
        If limit IsNot Nothing Then
            out.Add(W("LIMIT"))
            out.AddRange(limit)
        End If
        Return out
    End Function

    Private Function VarTok(name As String) As Tok
        Select Case name.ToUpperInvariant()
            Case "@@IDENTITY" : name = "__identity"
            Case "@@ROWCOUNT" : name = "__rowcount"
            ' @@ERROR is always 0 here, unlike SQL Server, where it holds the error number of the
            ' statement just run.
            Case "@@ERROR" : Return New Tok(TK.Num, "0")
            Case "@@VERSION" : Return Str("Microsoft SQL Server stand-in on SQLite")
            ' @@SERVERNAME gives the data folder here, not the server instance name as in SQL
            ' Server.
            Case "@@SERVERNAME" : Return Str(S.Folder)
        End Select
        Used.Add(VarKey(name))
        Return New Tok(TK.Var, VarKey(name))
    End Function

    ''' <summary>A (possibly dotted) name: dbo. dropped, another database's name kept as its schema.</summary>
    Private Function NameToks(parts As List(Of Tok)) As List(Of Tok)
        Dim p As List(Of String) = parts.Select(Function(x) x.Text).ToList()
        Dim keep As List(Of Tok) = parts
        If p.Count >= 3 AndAlso (Eq(p(1), "dbo") OrElse Eq(p(1), "sys")) Then
            If Eq(p(1), "sys") AndAlso Eq(p(2), "databases") Then Return SysDatabases()
            If Eq(p(0), S.Db) Then
                keep = parts.Skip(2).ToList()
            Else
                Schemas.Add(p(0))
                keep = New List(Of Tok) From {New Tok(TK.Name, p(0))}
                keep.AddRange(parts.Skip(2))
            End If
        ElseIf p.Count >= 2 AndAlso Eq(p(0), "dbo") Then
            keep = parts.Skip(1).ToList()
        ElseIf p.Count = 2 AndAlso Eq(p(0), "sys") AndAlso Eq(p(1), "databases") Then
            Return SysDatabases()
        End If
        Dim res As New List(Of Tok)
        For Each x In keep
            If res.Count > 0 Then res.Add(O("."))
            res.Add(x)
        Next
        Return res
    End Function

    Private Function SysDatabases() As List(Of Tok)
        UsesSysDatabases = True
        Return New List(Of Tok) From {W("temp"), O("."), W("sys_databases")}
    End Function

    Private Shared Function Eq(a As String, b As String) As Boolean
        Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function R(toks As List(Of Tok)) As List(Of Tok)
        Return Rewrite(toks)
    End Function

    Private Function Fn(name As String, ParamArray args() As List(Of Tok)) As List(Of Tok)
        Dim inner As New List(Of Tok)
        For Each a In args
            If inner.Count > 0 Then inner.Add(O(","))
            inner.AddRange(a)
        Next
        Return New List(Of Tok) From {W(name), G(inner)}
    End Function

    Private Shared Function Lit(text As String) As List(Of Tok)
        Return New List(Of Tok) From {New Tok(TK.Num, text)}
    End Function

    Private Function CallOf(parts As List(Of Tok), argToks As List(Of Tok)) As List(Of Tok)
        Dim name As String = parts.Last().Text
        Dim a As List(Of List(Of Tok)) = SplitCommas(argToks)
        If parts.Count = 1 OrElse (parts.Count = 2 AndAlso Eq(parts(0).Text, "dbo")) Then
            Select Case name.ToUpperInvariant()
                Case "ISNULL" : Return Fn("ifnull", a.Select(Function(x) R(x)).ToArray())
                Case "GETDATE", "SYSDATETIME" : Return NowToks()
                Case "LEN" : Return Fn("length", Fn("rtrim", R(a(0))))
                Case "LEFT" : Return Fn("substr", R(a(0)), Lit("1"), R(a(1)))
                Case "RIGHT"
                    Dim neg As New List(Of Tok) From {O("-"), G(R(a(1)))}
                    Return Fn("substr", R(a(0)), neg)
                Case "SUBSTRING" : Return Fn("substr", a.Select(Function(x) R(x)).ToArray())
                ' A third CHARINDEX argument, the start position, is ignored here; SQL Server
                ' starts the search there.
                Case "CHARINDEX" : Return Fn("instr", R(a(1)), R(a(0)))
                Case "CAST"
                    Dim k As Integer = a(0).FindLastIndex(Function(x) x.IsWord("AS"))
                    Return CastOf(a(0).GetRange(0, k), a(0).GetRange(k + 1, a(0).Count - k - 1))
                ' CONVERT's third argument, the style, is ignored here, unlike SQL Server, which
                ' formats dates and numbers by it.
                Case "CONVERT" : Return CastOf(a(1), a(0))
                ' NEWID gives 32 lowercase hex digits without hyphens, unlike SQL Server's
                ' uniqueidentifier in its hyphenated 8-4-4-4-12 form.
                Case "NEWID" : Return Fn("lower", Fn("hex", Fn("randomblob", Lit("16"))))
                ' SCOPE_IDENTITY reads the same value as @@IDENTITY here, whereas SQL Server
                ' limits SCOPE_IDENTITY to the current scope, so identities made by triggers give
                ' different results there.
                Case "SCOPE_IDENTITY" : Return New List(Of Tok) From {VarTok("@@IDENTITY")}
                Case "COUNT_BIG" : Return Fn("count", R(a(0)))
                Case "QUOTENAME"
                    ' QUOTENAME's second argument, the quote character, is ignored and square
                    ' brackets are always used, unlike SQL Server.
                    Dim q As New List(Of Tok) From {Str("["), O("||")}
                    q.AddRange(Fn("replace", R(a(0)), New List(Of Tok) From {Str("]")}, New List(Of Tok) From {Str("]]")}))
                    q.Add(O("||"))
                    q.Add(Str("]"))
                    Return New List(Of Tok) From {G(q)}
                Case "OBJECT_ID"
                    Dim nm As String = If(a(0).Count = 1 AndAlso a(0)(0).Kind = TK.Str, a(0)(0).Text, "")
                    nm = nm.Replace("[", "").Replace("]", "")
                    If nm.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then nm = nm.Substring(4)
                    ' OBJECT_ID gives 1 for a known routine or for any name found in the schema
                    ' tables, and NULL otherwise, instead of the object's id as in SQL Server; its
                    ' type argument is ignored.
                    If S.Routines.ContainsKey(nm) Then Return Lit("1")
                    Return Lexer.Parse("(SELECT 1 FROM (SELECT name FROM sqlite_master UNION ALL SELECT name FROM sqlite_temp_master) WHERE name = '" &
                                       nm.Replace("'", "''") & "' COLLATE NOCASE LIMIT 1)")
                Case "DB_ID"
                    Dim q As New List(Of Tok) From {W("SELECT"), W("database_id"), W("FROM")}
                    q.AddRange(SysDatabases())
                    q.Add(W("WHERE")) : q.Add(W("name")) : q.Add(O("="))
                    q.AddRange(R(a(0)))
                    Return New List(Of Tok) From {G(q)}
                Case "DB_NAME"
                    If argToks.Count = 0 Then Return New List(Of Tok) From {Str(S.Db)}
            End Select
            Dim routine As Routine = Nothing
            If S.Routines.TryGetValue(name, routine) AndAlso routine.Kind <> "P"c Then Return Expand(routine, a)
        End If
        Dim res As List(Of Tok) = NameToks(parts)
        res.Add(G(R(argToks)))
        Return res
    End Function

    ''' <summary>CAST/CONVERT with T-SQL's results: integer types truncate, decimal and money round
    ''' to their scale, character types cut to their length (30 when none is given).</summary>
    Private Function CastOf(expr As List(Of Tok), typ As List(Of Tok)) As List(Of Tok)
        Dim e As List(Of Tok) = R(expr)
        Dim args As List(Of List(Of Tok)) = If(typ.Count > 1 AndAlso typ(1).Kind = TK.Group, SplitCommas(typ(1).Items), Nothing)
        Dim asType = Function(t As String) New List(Of Tok) From {W("CAST"), G(New List(Of Tok)(e) From {W("AS"), W(t)})}
        Select Case typ(0).Text.ToUpperInvariant()
            Case "INT", "INTEGER", "BIGINT", "SMALLINT", "TINYINT"
                ' Narrow integer types are cast with no range check here, so CAST(300 AS TINYINT)
                ' gives 300 where SQL Server raises an arithmetic overflow error.
                Return asType("INTEGER")
            Case "BIT"
                Dim b As List(Of Tok) = asType("INTEGER")
                b.Add(O("<>")) : b.Add(New Tok(TK.Num, "0"))
                Return New List(Of Tok) From {G(b)}
            Case "DECIMAL", "NUMERIC"
                Return Fn("round", asType("REAL"), If(args IsNot Nothing AndAlso args.Count > 1, args(1), Lit("0")))
            Case "MONEY", "SMALLMONEY"
                Return Fn("round", asType("REAL"), Lit("4"))
            Case "FLOAT", "REAL"
                Return asType("REAL")
            Case "VARCHAR", "NVARCHAR", "CHAR", "NCHAR"
                If args IsNot Nothing AndAlso args(0)(0).IsWord("MAX") Then Return asType("TEXT")
                Return Fn("substr", asType("TEXT"), Lit("1"), If(args Is Nothing, Lit("30"), args(0)))
            Case "DATE"
                Return Fn("substr", e, Lit("1"), Lit("10"))
        End Select
        ' Other types, such as DATETIME, leave the value unconverted here, where SQL Server
        ' converts it.
        Return New List(Of Tok) From {G(e)}
    End Function

    ''' <summary>A user function's body with its arguments put in place of its parameters.</summary>
    Private Function Expand(r As Routine, args As List(Of List(Of Tok))) As List(Of Tok)
        If Depth > 32 Then Throw Errors.Make(217, "Maximum nesting level exceeded.")
        Dim map As New Dictionary(Of String, List(Of Tok))
        For k As Integer = 0 To r.Params.Count - 1
            Dim a As List(Of Tok) = If(k < args.Count, args(k), Nothing)
            ' Missing arguments take the parameter's default or NULL here; SQL Server requires
            ' every argument of a user function, with DEFAULT written for a defaulted one, and
            ' raises an error otherwise.
            If a Is Nothing OrElse (a.Count = 1 AndAlso a(0).IsWord("DEFAULT")) Then a = If(r.Params(k).DefaultValue, New List(Of Tok) From {W("NULL")})
            map(VarKey(r.Params(k).Name)) = a
        Next
        Depth += 1
        Dim body As List(Of Tok) = Rewrite(Subst(r.Body, map))
        Depth -= 1
        Return New List(Of Tok) From {G(body)}
    End Function

    Private Shared Function Subst(toks As List(Of Tok), map As Dictionary(Of String, List(Of Tok))) As List(Of Tok)
        Dim res As New List(Of Tok)
        For Each t In toks
            If t.Kind = TK.Var AndAlso map.ContainsKey(VarKey(t.Text)) Then
                res.Add(G(map(VarKey(t.Text))))
            ElseIf t.Kind = TK.Group Then
                res.Add(G(Subst(t.Items, map)))
            Else
                res.Add(t)
            End If
        Next
        Return res
    End Function

    ''' <summary>+ between text is concatenation in T-SQL: a chain of + with a text operand becomes ||.</summary>
    Private Sub ConcatPass(ts As List(Of Tok))
        ' Text is told by syntax only: a + becomes || when an operand in its chain is a string
        ' literal, a text function call, or a CASE or group holding a string literal. So '1' + 1
        ' gives '11' here where SQL Server gives 2, and two text columns joined by + are not
        ' concatenated, unlike SQL Server.
        Dim plus As New List(Of Integer)
        For k As Integer = 1 To ts.Count - 2
            If ts(k).IsOp("+") AndAlso IsOperandEnd(ts(k - 1)) Then plus.Add(k)
        Next
        If plus.Count = 0 Then Return
        Dim rEnd(plus.Count - 1) As Integer
        Dim text(plus.Count - 1) As Boolean
        For c As Integer = 0 To plus.Count - 1
            Dim p As Integer = plus(c)
            Dim ls As Integer = OperandStart(ts, p - 1)
            rEnd(c) = OperandEnd(ts, p + 1)
            text(c) = IsText(ts, ls, p - 1) OrElse IsText(ts, p + 1, rEnd(c))
        Next
        Dim first As Integer = 0
        For c As Integer = 0 To plus.Count - 1
            If c = plus.Count - 1 OrElse rEnd(c) <> plus(c + 1) - 1 Then
                If Enumerable.Range(first, c - first + 1).Any(Function(x) text(x)) Then
                    For x As Integer = first To c
                        ts(plus(x)) = O("||")
                    Next
                End If
                first = c + 1
            End If
        Next
    End Sub

    Private Shared Function IsOperandEnd(t As Tok) As Boolean
        If t.Kind = TK.Word Then Return t.IsWord("END") OrElse Not NotOperand.Contains(t.Text)
        Return t.Kind <> TK.Op
    End Function

    Private Shared Function OperandStart(o As List(Of Tok), k As Integer) As Integer
        Dim t As Tok = o(k)
        If t.Kind = TK.Group Then
            If k > 0 AndAlso o(k - 1).IsIdent AndAlso Not NotOperand.Contains(o(k - 1).Text) Then Return k - 1
            Return k
        End If
        If t.IsWord("END") Then
            Dim d As Integer = 0
            For x As Integer = k To 0 Step -1
                If o(x).IsWord("END") Then d += 1
                If o(x).IsWord("CASE") Then d -= 1
                If d = 0 Then Return x
            Next
            Return 0
        End If
        While k >= 2 AndAlso o(k - 1).IsOp(".") AndAlso o(k - 2).IsIdent
            k -= 2
        End While
        Return k
    End Function

    Private Shared Function OperandEnd(o As List(Of Tok), k As Integer) As Integer
        If k < o.Count - 1 AndAlso (o(k).IsOp("-") OrElse o(k).IsOp("+")) Then k += 1
        Dim t As Tok = o(k)
        If t.IsWord("CASE") Then
            Dim d As Integer = 0
            For x As Integer = k To o.Count - 1
                If o(x).IsWord("CASE") Then d += 1
                If o(x).IsWord("END") Then d -= 1
                If d = 0 Then Return x
            Next
            Return o.Count - 1
        End If
        If t.IsIdent Then
            While k + 2 < o.Count AndAlso o(k + 1).IsOp(".") AndAlso o(k + 2).IsIdent
                k += 2
            End While
            If k + 1 < o.Count AndAlso o(k + 1).Kind = TK.Group Then k += 1
        End If
        Return k
    End Function

    Private Shared Function IsText(o As List(Of Tok), a As Integer, b As Integer) As Boolean
        If o(a).Kind = TK.Str Then Return True
        If o(a).Kind = TK.Word AndAlso StringFns.Contains(o(a).Text) AndAlso a < b Then Return True
        If a = b AndAlso o(a).Kind = TK.Group Then
            Return o(a).Items.Any(Function(x) x.Kind = TK.Str OrElse x.IsOp("||"))
        End If
        If o(a).IsWord("CASE") Then
            For x As Integer = a To b
                If o(x).Kind = TK.Str Then Return True
            Next
        End If
        Return False
    End Function
End Class
