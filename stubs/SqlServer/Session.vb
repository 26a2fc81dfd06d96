' Stand-in for SQL Server (not the real server): one open connection. A database is one SQLite file
' <name>.db in the data folder that the connection string names ("Data Source"); the other
' databases of that folder are attached when a three-part name reaches them. This class runs a
' T-SQL batch statement by statement: queries and DML through the Translator, and itself the
' statements SQLite lacks (IF, BEGIN..END, EXEC, DECLARE/SET, ALTER TABLE .. ALTER COLUMN / ADD
' CONSTRAINT, ALTER VIEW, TRUNCATE, DBCC CHECKIDENT, user functions and procedures, CREATE/BACKUP/RESTORE
' DATABASE, USE).

Friend Class RoutineParam
    Public Name As String
    Public DefaultValue As List(Of Tok)
    Public IsOutput As Boolean
End Class

''' <summary>A user function ("F" scalar, "T" inline table) or stored procedure ("P").</summary>
Friend Class Routine
    Public Name As String
    Public Kind As Char
    Public Params As New List(Of RoutineParam)
    Public Body As List(Of Tok)
End Class

Friend Class Scope
    Public Vars As New Dictionary(Of String, Object)
    Public Results As List(Of DataTable)
    Public Affected As Integer = -1
End Class

Friend Class ReturnSignal
    Inherits Exception
End Class

Friend Class Session
    Public ReadOnly Folder As String
    Public Db As String
    Public Cn As SqliteConnection
    Public ReadOnly Routines As New Dictionary(Of String, Routine)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly Attached As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly IdentityCache As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Identity As Object = DBNull.Value
    Public RowCount As Long

    Private Shared ReadOnly Starts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "INSERT", "CREATE", "TRUNCATE", "IF", "EXEC", "EXECUTE", "DECLARE", "DBCC", "BACKUP", "RESTORE", "PRINT", "BEGIN", "RETURN",
        "USE", "WHILE", "COMMIT", "ROLLBACK", "GO", "ELSE"}
    Private Shared ReadOnly CondStops As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "BEGIN", "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "TRUNCATE", "EXEC", "EXECUTE", "DECLARE",
        "SET", "PRINT", "RETURN", "IF", "DBCC", "BACKUP", "RESTORE", "USE", "WITH"}

    Public Sub New(folder As String, db As String)
        Me.Folder = folder
        If Not Directory.Exists(folder) Then
            Throw Errors.Make(53, "A network-related or instance-specific error occurred while establishing a connection to SQL Server. The server was not found or was not accessible. (data folder '" & folder & "' not found)")
        End If
        Open(db)
    End Sub

    Public Function FileOf(db As String) As String
        Return Path.Combine(Folder, db & ".db")
    End Function

    Public Sub Open(db As String)
        Dim file As String = Nothing
        If Not String.IsNullOrEmpty(db) AndAlso Not db.Equals("master", StringComparison.OrdinalIgnoreCase) Then
            file = FileOf(db)
            If Not IO.File.Exists(file) Then Throw Errors.Make(4060, "Cannot open database """ & db & """ requested by the login. The login failed.")
        End If
        Close()
        Me.Db = If(file Is Nothing, "master", db)
        ' For master or an empty name the connection opens an empty SQLite database in memory, so
        ' objects made there are lost when the session closes, and master holds none of SQL
        ' Server's system objects beyond the temp sys_databases table.
        Cn = New SqliteConnection("Data Source=" & If(file, ":memory:") & ";Version=3")
        Cn.Open()
        Exec("PRAGMA foreign_keys = ON")
        Exec("CREATE TEMP TABLE sys_databases (name TEXT COLLATE NOCASE, database_id INTEGER)")
        Routines.Clear()
        Attached.Clear()
        IdentityCache.Clear()
        If HasTable("__tsql_routines") Then
            For Each row As DataRow In QueryTable("SELECT definition FROM __tsql_routines").Rows
                Dim toks As List(Of Tok) = Lexer.Parse(CStr(row(0)))
                Dim r As Routine = ParseRoutine(toks, 1)
                Routines(r.Name) = r
            Next
        End If
        If HasTable("__tsql_views") Then
            For Each row As DataRow In QueryTable("SELECT name, definition, schemas FROM __tsql_views").Rows
                Try
                    For Each s In CStr(row(2)).Split("|"c)
                        Attach(s)
                    Next
                    Exec("CREATE TEMP VIEW " & QuoteName(CStr(row(0))) & " " & CStr(row(1)))
                Catch ex As Exception
                    ' A linked database that is gone leaves the view unusable, as on SQL Server.
                End Try
            Next
        End If
    End Sub

    Public Sub Close()
        If Cn IsNot Nothing Then Cn.Dispose()
        Cn = Nothing
    End Sub

#Region "SQLite helpers"

    Public InTran As Boolean

    ''' <summary>BEGIN, COMMIT or ROLLBACK of a transaction.</summary>
    Public Sub Tran(verb As String)
        Exec(verb)
        ' InTran is true only right after BEGIN, and a second BEGIN inside a transaction is an
        ' error from SQLite, unlike SQL Server, which nests transactions and counts them in
        ' @@TRANCOUNT; here COMMIT ends the whole transaction at once.
        InTran = verb = "BEGIN"
    End Sub

    Public Function Cmd(sql As String, ParamArray args() As Object) As SqliteCommand
        Dim c As SqliteCommand = Cn.CreateCommand()
        c.CommandText = sql
        For k As Integer = 0 To args.Length - 1
            c.Parameters.Add(New SqliteParameter("@p" & k, args(k)))
        Next
        Return c
    End Function

    Public Function Exec(sql As String, ParamArray args() As Object) As Integer
        Using c = Cmd(sql, args)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray args() As Object) As Object
        Using c = Cmd(sql, args)
            Dim v As Object = c.ExecuteScalar()
            Return If(v Is DBNull.Value, Nothing, v)
        End Using
    End Function

    Public Function QueryTable(sql As String, ParamArray args() As Object) As DataTable
        Using c = Cmd(sql, args)
            Using r = c.ExecuteReader()
                Return ReadTable(r)
            End Using
        End Using
    End Function

    Private Function HasTable(name As String) As Boolean
        Return CLng(Scalar("SELECT count(*) FROM sqlite_master WHERE name = @p0", name)) > 0
    End Function

    ''' <summary>The columns of a result as SQL Server's types; expressions take the type of their values.</summary>
    Public Shared Function ReadTable(r As SqliteDataReader, Optional hints As Dictionary(Of Integer, Type) = Nothing) As DataTable
        Dim n As Integer = r.FieldCount
        Dim rows As New List(Of Object())
        While r.Read()
            Dim v(n - 1) As Object
            For i As Integer = 0 To n - 1
                If r.IsDBNull(i) Then
                    v(i) = DBNull.Value
                Else
                    Try
                        v(i) = r.GetValue(i)
                    Catch ex As FormatException
                        v(i) = r.GetString(i)
                    End Try
                End If
            Next
            rows.Add(v)
        End While
        Dim dt As New DataTable
        For i As Integer = 0 To n - 1
            Dim t As Type = ClrType(r.GetDataTypeName(i))
            If t Is Nothing AndAlso hints IsNot Nothing AndAlso hints.ContainsKey(i) Then t = hints(i)
            Dim vals = rows.Select(Function(x) x(i)).Where(Function(x) x IsNot DBNull.Value).ToList()
            If t Is Nothing Then
                If vals.Count = 0 Then
                    t = GetType(String)
                ElseIf vals.All(Function(x) TypeOf x Is Long) Then
                    t = GetType(Long)
                ElseIf vals.All(Function(x) TypeOf x Is Long OrElse TypeOf x Is Double) Then
                    t = GetType(Decimal)
                ElseIf vals.All(Function(x) TypeOf x Is Byte()) Then
                    t = GetType(Byte())
                Else
                    t = GetType(String)
                End If
            End If
            For k As Integer = 0 To rows.Count - 1
                If rows(k)(i) Is DBNull.Value OrElse rows(k)(i).GetType() Is t Then Continue For
                Try
                    If t Is GetType(Decimal) AndAlso TypeOf rows(k)(i) Is String Then
                        rows(k)(i) = Decimal.Parse(CStr(rows(k)(i)), NumberStyles.Float, CultureInfo.InvariantCulture)
                    Else
                        rows(k)(i) = Convert.ChangeType(rows(k)(i), t, CultureInfo.InvariantCulture)
                    End If
                Catch ex As Exception
                    t = GetType(Object)
                End Try
            Next
            Dim name As String = r.GetName(i)
            Dim unique As String = name
            Dim c As Integer = 0
            While dt.Columns.Contains(unique) AndAlso unique <> ""
                c += 1
                unique = name & c
            End While
            dt.Columns.Add(unique, t)
        Next
        For Each v In rows
            dt.Rows.Add(v)
        Next
        dt.AcceptChanges()
        Return dt
    End Function

    ''' <summary>The .NET type SqlClient gives a column of the declared (T-SQL) type; Nothing for an expression.</summary>
    Private Shared Function ClrType(decl As String) As Type
        If String.IsNullOrEmpty(decl) Then Return Nothing
        Dim u As String = decl.ToUpperInvariant()
        If u.Contains("(") Then u = u.Substring(0, u.IndexOf("("c))
        Select Case u.Trim()
            Case "INT" : Return GetType(Integer)
            Case "INTEGER", "BIGINT" : Return GetType(Long)
            Case "SMALLINT" : Return GetType(Short)
            Case "TINYINT" : Return GetType(Byte)
            Case "BIT" : Return GetType(Boolean)
            Case "DECIMAL", "NUMERIC", "MONEY", "SMALLMONEY", "DECIMALTEXT" : Return GetType(Decimal)
            Case "FLOAT" : Return GetType(Double)
            Case "REAL" : Return GetType(Single)
            Case "DATETIME", "DATE", "SMALLDATETIME", "DATETIME2" : Return GetType(DateTime)
            Case "VARBINARY", "BINARY", "IMAGE", "BLOB" : Return GetType(Byte())
            ' UNIQUEIDENTIFIER is read as String, whereas SqlClient returns Guid; TIME and
            ' DATETIMEOFFSET have no case, so their type comes from the values rather than
            ' TimeSpan and DateTimeOffset; FLOAT(n) gives Double for every n, though SQL Server
            ' stores n up to 24 as REAL.
            Case "CHAR", "NCHAR", "VARCHAR", "NVARCHAR", "TEXT", "NTEXT", "SYSNAME", "XML", "UNIQUEIDENTIFIER" : Return GetType(String)
        End Select
        Return Nothing
    End Function

#End Region

#Region "Batches"

    ''' <summary>Runs a T-SQL batch. Result sets go to results; returns the rows the DML touched (-1 for none).</summary>
    Public Function Run(batch As String, vars As Dictionary(Of String, Object), results As List(Of DataTable)) As Integer
        Dim sc As New Scope With {.Vars = vars, .Results = results}
        RunTokens(Lexer.Parse(batch), sc)
        Return sc.Affected
    End Function

    Private Sub RunTokens(toks As List(Of Tok), sc As Scope)
        Dim pos As Integer = 0
        Try
            While pos < toks.Count
                ExecStatement(toks, pos, sc, True)
            End While
        Catch ex As ReturnSignal
        End Try
    End Sub

    Private Sub ExecStatement(toks As List(Of Tok), ByRef pos As Integer, sc As Scope, run As Boolean)
        While pos < toks.Count AndAlso toks(pos).IsOp(";")
            pos += 1
        End While
        If pos >= toks.Count Then Return
        Dim t As Tok = toks(pos)
        If t.IsWord("IF") Then
            pos += 1
            Dim cond As New List(Of Tok)
            While pos < toks.Count AndAlso Not (toks(pos).Kind = TK.Word AndAlso CondStops.Contains(toks(pos).Text))
                cond.Add(toks(pos))
                pos += 1
            End While
            Dim ok As Boolean = run AndAlso EvalCondition(cond, sc)
            ExecStatement(toks, pos, sc, ok)
            Dim p2 As Integer = pos
            While p2 < toks.Count AndAlso toks(p2).IsOp(";")
                p2 += 1
            End While
            If p2 < toks.Count AndAlso toks(p2).IsWord("ELSE") Then
                pos = p2 + 1
                ExecStatement(toks, pos, sc, run AndAlso Not ok)
            End If
            Return
        End If
        If t.IsWord("BEGIN") AndAlso Not (pos + 1 < toks.Count AndAlso toks(pos + 1).IsWord("TRAN", "TRANSACTION")) Then
            pos += 1
            While pos < toks.Count AndAlso Not toks(pos).IsWord("END")
                ExecStatement(toks, pos, sc, run)
                While pos < toks.Count AndAlso toks(pos).IsOp(";")
                    pos += 1
                End While
            End While
            pos += 1
            Return
        End If
        Dim st As List(Of Tok) = ReadSimple(toks, pos)
        If run Then Dispatch(st, sc)
    End Sub

    ''' <summary>One statement: up to ';', END, ELSE or the keyword that begins the next statement
    ''' (T-SQL needs no separator between statements).</summary>
    Private Function ReadSimple(toks As List(Of Tok), ByRef pos As Integer) As List(Of Tok)
        Dim st As New List(Of Tok) From {toks(pos)}
        pos += 1
        Dim first As String = st(0).Upper
        If (first = "CREATE" OrElse first = "ALTER") AndAlso pos < toks.Count AndAlso
           (toks(pos).IsWord("PROC", "PROCEDURE", "FUNCTION", "TRIGGER") OrElse toks(pos).IsWord("OR")) AndAlso
           toks.Skip(pos).Take(3).Any(Function(x) x.IsWord("PROC", "PROCEDURE", "FUNCTION", "TRIGGER")) Then
            st.AddRange(toks.Skip(pos))
            pos = toks.Count
            Return st
        End If
        Dim caseDepth As Integer = 0
        Dim sawSelect As Boolean = first = "SELECT", sawValues As Boolean = False, sawMain As Boolean = False
        While pos < toks.Count
            Dim t As Tok = toks(pos)
            If t.IsOp(";") Then Exit While
            If t.Kind = TK.Word Then
                Dim u As String = t.Upper
                Dim prev As Tok = st.Last()
                Dim nxt As Tok = If(pos + 1 < toks.Count, toks(pos + 1), Nothing)
                If u = "CASE" Then
                    caseDepth += 1
                ElseIf u = "END" Then
                    If caseDepth = 0 Then Exit While
                    caseDepth -= 1
                ElseIf caseDepth = 0 Then
                    Dim ends As Boolean
                    Select Case u
                        Case "ALTER" : ends = nxt Is Nothing OrElse Not nxt.IsWord("COLUMN")
                        Case "DROP" : ends = first <> "ALTER" OrElse nxt Is Nothing OrElse Not nxt.IsWord("COLUMN", "CONSTRAINT")
                        Case "UPDATE", "DELETE"
                            ends = Not prev.IsWord("ON") AndAlso Not (first = "WITH" AndAlso Not sawMain)
                            If first = "WITH" Then sawMain = True
                        Case "SELECT"
                            ends = Not (prev.IsWord("UNION", "ALL", "EXCEPT", "INTERSECT") OrElse
                                        (first = "INSERT" AndAlso Not sawSelect AndAlso Not sawValues) OrElse
                                        ((first = "CREATE" OrElse first = "ALTER") AndAlso st.Any(Function(x) x.IsWord("VIEW")) AndAlso Not sawSelect) OrElse
                                        (first = "WITH" AndAlso Not sawMain))
                            sawSelect = True
                            If first = "WITH" Then sawMain = True
                        Case "INSERT"
                            ends = Not (first = "WITH" AndAlso Not sawMain)
                            If first = "WITH" Then sawMain = True
                        Case "SET" : ends = Not (first = "UPDATE" OrElse (first = "WITH" AndAlso sawMain) OrElse prev.IsWord("UPDATE", "DELETE"))
                        Case "WITH"
                            ends = nxt IsNot Nothing AndAlso nxt.IsIdent AndAlso pos + 2 < toks.Count AndAlso
                                   (toks(pos + 2).IsWord("AS") OrElse (toks(pos + 2).Kind = TK.Group AndAlso pos + 3 < toks.Count AndAlso toks(pos + 3).IsWord("AS")))
                        Case "VALUES"
                            sawValues = True
                        Case "IF"
                            ends = Not (first = "DROP" AndAlso st.Count = 2)
                        Case Else
                            ends = Starts.Contains(u)
                    End Select
                    If ends Then Exit While
                End If
            End If
            st.Add(t)
            pos += 1
        End While
        Return st
    End Function

    Private Sub Dispatch(st As List(Of Tok), sc As Scope)
        Select Case st(0).Upper
            Case "SELECT"
                If st.Count > 2 AndAlso st(1).Kind = TK.Var AndAlso st(2).IsOp("=") Then SelectAssign(st, sc) Else Query(st, sc)
            Case "WITH"
                If st.Any(Function(x) x.IsWord("INSERT", "UPDATE", "DELETE")) Then NonQuery(st, sc) Else Query(st, sc)
            Case "INSERT" : Insert(st, sc)
            Case "UPDATE" : NonQuery(st, sc)
            Case "DELETE"
                If Not st(1).IsWord("FROM") Then st.Insert(1, New Tok(TK.Word, "FROM"))
                NonQuery(st, sc)
            Case "CREATE" : Create(st)
            Case "ALTER" : Alter(st)
            Case "DROP" : Drop(st)
            Case "TRUNCATE"
                Dim k As Integer = 2
                Dim nm As String = ReadName(st, k)
                Exec("DELETE FROM " & QuoteName(nm))
                ResetSequence(nm, Nothing)
            Case "DBCC" : Dbcc(st)
            Case "EXEC", "EXECUTE" : ExecCall(st, sc)
            Case "DECLARE" : DeclareVars(st, sc)
            Case "SET"
                ' The value is kept as SQLite computes it, with no conversion to the type in the
                ' DECLARE; a SET of an option such as NOCOUNT, whose second token is not a
                ' variable, does nothing here.
                If st.Count > 2 AndAlso st(1).Kind = TK.Var Then sc.Vars(VarKey(st(1).Text)) = Eval(st.Skip(3).ToList(), sc)
            ' PRINT sends no information message to the client as SQL Server does; GO is accepted
            ' as a statement, whereas SQL Server itself rejects it with a syntax error, since only
            ' client tools treat it as a batch separator.
            Case "PRINT", "GO"
            Case "USE"
                Dim k As Integer = 1
                Open(ReadName(st, k))
            Case "BACKUP" : Backup(st)
            Case "RESTORE" : Restore(st)
            Case "BEGIN" : Tran("BEGIN")
            Case "COMMIT" : Tran("COMMIT")
            Case "ROLLBACK" : Tran("ROLLBACK")
            ' A value after RETURN is ignored and no return status is kept, unlike SQL Server,
            ' where a procedure's RETURN value reaches the caller.
            Case "RETURN" : Throw New ReturnSignal()
            Case Else
                ' WHILE ends the statement before it in ReadSimple but has no case here, so a loop
                ' fails with error 102, unlike SQL Server, which runs it.
                Throw Errors.Make(102, "Incorrect syntax near '" & st(0).Text & "'.")
        End Select
    End Sub

    ''' <summary>A translated statement as a SQLite command, its variables bound.</summary>
    Private Function Prepare(tr As Translator, sql As String, sc As Scope) As SqliteCommand
        For Each s In tr.Schemas
            Attach(s)
        Next
        If tr.UsesSysDatabases Then RefreshDatabases()
        Dim c As SqliteCommand = Cn.CreateCommand()
        c.CommandText = sql
        For Each key In tr.Used
            Dim v As Object = Nothing
            If key = "__identity" Then
                v = Identity
            ElseIf key = "__rowcount" Then
                v = RowCount
            ElseIf Not sc.Vars.TryGetValue(key, v) Then
                Throw Errors.Make(137, "Must declare the scalar variable ""@" & key & """.")
            End If
            c.Parameters.Add(New SqliteParameter("@" & key, SqliteValue(v)))
        Next
        Return c
    End Function

    Public Shared Function SqliteValue(v As Object) As Object
        If v Is Nothing Then Return DBNull.Value
        If TypeOf v Is [Enum] Then Return Convert.ToInt64(v)
        If TypeOf v Is Guid OrElse TypeOf v Is Char OrElse TypeOf v Is TimeSpan Then Return v.ToString()
        Return v
    End Function

    Private Function Query(st As List(Of Tok), sc As Scope) As DataTable
        Dim tr As New Translator(Me)
        Dim sql As String = tr.Sql(st)
        Using c = Prepare(tr, sql, sc)
            Using r = c.ExecuteReader()
                Dim dt As DataTable = ReadTable(r, CastTypes(st))
                If sc.Results IsNot Nothing Then sc.Results.Add(dt)
                RowCount = dt.Rows.Count
                Return dt
            End Using
        End Using
    End Function

    ''' <summary>The types of the result columns that a top-level SELECT makes with CAST or CONVERT
    ''' (an expression has no declared type in SQLite), by column index.</summary>
    Private Shared Function CastTypes(st As List(Of Tok)) As Dictionary(Of Integer, Type)
        Dim res As New Dictionary(Of Integer, Type)
        If Not st(0).IsWord("SELECT") Then Return res
        Dim k As Integer = 1
        While k < st.Count AndAlso st(k).IsWord("DISTINCT", "ALL", "TOP", "PERCENT", "WITH", "TIES")
            k += If(st(k).IsWord("TOP"), 2, 1)
        End While
        Dim items As New List(Of Tok)
        While k < st.Count AndAlso Not st(k).IsWord("FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "INTO", "EXCEPT", "INTERSECT")
            items.Add(st(k))
            k += 1
        End While
        Dim parts As List(Of List(Of Tok)) = SplitCommas(items)
        For i As Integer = 0 To parts.Count - 1
            Dim p As List(Of Tok) = parts(i)
            If p.Count < 2 OrElse p(1).Kind <> TK.Group OrElse Not p(0).IsWord("CAST", "CONVERT") Then Continue For
            Dim g As List(Of Tok) = p(1).Items
            Dim typ As Tok = If(p(0).IsWord("CONVERT"), g(0), g.ElementAtOrDefault(g.FindLastIndex(Function(x) x.IsWord("AS")) + 1))
            Dim t As Type = If(typ Is Nothing, Nothing, ClrType(typ.Text))
            If t IsNot Nothing Then res(i) = t
        Next
        Return res
    End Function

    Private Function NonQuery(st As List(Of Tok), sc As Scope) As Integer
        Dim tr As New Translator(Me)
        Dim sql As String = tr.Sql(st)
        Using c = Prepare(tr, sql, sc)
            Dim n As Integer = c.ExecuteNonQuery()
            sc.Affected = Math.Max(sc.Affected, 0) + n
            RowCount = n
            Return n
        End Using
    End Function

    Private Sub Insert(st As List(Of Tok), sc As Scope)
        If Not st(1).IsWord("INTO") Then st.Insert(1, New Tok(TK.Word, "INTO"))
        Dim k As Integer = 2
        Dim schema As String = Nothing
        Dim nm As String = ReadName(st, k, schema)
        If k < st.Count AndAlso st(k).Kind <> TK.Group AndAlso Not st(k).IsWord("DEFAULT") Then
            Dim ident As String = IdentityOf(nm, schema)
            Dim cols As New List(Of Tok)
            For Each row As DataRow In QueryTable("PRAGMA " & If(schema Is Nothing, "", QuoteName(schema) & ".") & "table_info(" & QuoteName(nm) & ")").Rows
                If String.Equals(CStr(row("name")), ident, StringComparison.OrdinalIgnoreCase) Then Continue For
                If cols.Count > 0 Then cols.Add(New Tok(TK.Op, ","))
                cols.Add(New Tok(TK.Name, CStr(row("name"))))
            Next
            st.Insert(k, New Tok(TK.Group, "", cols))
        End If
        If NonQuery(st, sc) > 0 AndAlso IdentityOf(nm, schema) <> "" Then Identity = Scalar("SELECT last_insert_rowid()")
    End Sub

    ''' <summary>The IDENTITY column of a table ("" when it has none).</summary>
    Public Function IdentityOf(table As String, Optional schema As String = Nothing) As String
        Dim key As String = schema & "." & table
        Dim res As String = Nothing
        If IdentityCache.TryGetValue(key, res) Then Return res
        res = ""
        Dim pre As String = If(schema Is Nothing, "", QuoteName(schema) & ".")
        Dim sql As Object = Scalar("SELECT sql FROM " & pre & "sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", table)
        If sql IsNot Nothing AndAlso CStr(sql).Contains("AUTOINCREMENT") Then
            For Each row As DataRow In QueryTable("PRAGMA " & pre & "table_info(" & QuoteName(table) & ")").Rows
                If CLng(row("pk")) = 1 Then res = CStr(row("name"))
            Next
        End If
        IdentityCache(key) = res
        Return res
    End Function

    Private Sub SelectAssign(st As List(Of Tok), sc As Scope)
        Dim k As Integer = 1
        Dim names As New List(Of String)
        Dim q As New List(Of Tok) From {st(0)}
        While k < st.Count
            If st(k).Kind = TK.Var AndAlso k + 1 < st.Count AndAlso st(k + 1).IsOp("=") Then
                names.Add(VarKey(st(k).Text))
                k += 2
            End If
            While k < st.Count AndAlso Not st(k).IsOp(",") AndAlso Not st(k).IsWord("FROM", "WHERE", "GROUP", "ORDER", "HAVING")
                q.Add(st(k))
                k += 1
            End While
            If k < st.Count AndAlso st(k).IsOp(",") Then
                q.Add(st(k))
                k += 1
            Else
                Exit While
            End If
        End While
        q.AddRange(st.Skip(k))
        Dim dt As DataTable = Query(q, New Scope With {.Vars = sc.Vars})
        If dt.Rows.Count > 0 Then
            For c As Integer = 0 To names.Count - 1
                sc.Vars(names(c)) = dt.Rows(dt.Rows.Count - 1)(c)
            Next
        End If
    End Sub

    Private Function Eval(expr As List(Of Tok), sc As Scope) As Object
        Dim q As New List(Of Tok) From {New Tok(TK.Word, "SELECT")}
        q.AddRange(expr)
        Dim dt As DataTable = Query(q, New Scope With {.Vars = sc.Vars})
        Return If(dt.Rows.Count = 0, DBNull.Value, dt.Rows(0)(0))
    End Function

    Private Function EvalCondition(cond As List(Of Tok), sc As Scope) As Boolean
        Dim q As New List(Of Tok) From {New Tok(TK.Word, "CASE"), New Tok(TK.Word, "WHEN")}
        q.AddRange(cond)
        q.AddRange(Lexer.Parse("THEN 1 ELSE 0 END"))
        Return CLng(Eval(q, sc)) = 1
    End Function

    Private Sub DeclareVars(st As List(Of Tok), sc As Scope)
        For Each item In SplitCommas(st.Skip(1).ToList())
            Dim eq As Integer = item.FindIndex(Function(x) x.IsOp("="))
            ' The type after the variable name is skipped, so the value is never converted to it:
            ' DECLARE @x INT = '5' keeps the text '5', where SQL Server would store the number 5.
            sc.Vars(VarKey(item(0).Text)) = If(eq < 0, DBNull.Value, Eval(item.Skip(eq + 1).ToList(), sc))
        Next
    End Sub

#End Region

#Region "Names, databases"

    ''' <summary>Reads a dotted name at k; returns its last part, and the database when it names another one.</summary>
    Public Function ReadName(st As List(Of Tok), ByRef k As Integer, Optional ByRef schema As String = Nothing) As String
        Dim parts As New List(Of String) From {st(k).Text}
        k += 1
        While k < st.Count AndAlso st(k).IsOp(".")
            If k + 1 < st.Count AndAlso st(k + 1).IsOp(".") Then
                parts.Add("dbo")
                k += 1
            Else
                parts.Add(st(k + 1).Text)
                k += 2
            End If
        End While
        schema = Nothing
        ' The parts between the database and the last part are dropped, so s.T and dbo.T name the
        ' same table, unlike SQL Server, where schemas keep them apart.
        If parts.Count >= 3 AndAlso Not parts(0).Equals(Db, StringComparison.OrdinalIgnoreCase) Then
            schema = parts(0)
            Attach(schema)
        End If
        Return parts.Last()
    End Function

    Public Sub Attach(db As String)
        If Attached.Contains(db) OrElse db.Equals(Me.Db, StringComparison.OrdinalIgnoreCase) Then Return
        Dim file As String = FileOf(db)
        If Not IO.File.Exists(file) Then Throw Errors.Make(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        Exec("ATTACH DATABASE @p0 AS " & QuoteName(db), file)
        Attached.Add(db)
    End Sub

    Private Sub RefreshDatabases()
        Exec("DELETE FROM temp.sys_databases")
        Exec("INSERT INTO temp.sys_databases VALUES ('master', 1)")
        Dim id As Integer = 5
        ' Ids follow the sorted file names, so a database's id can change when another file is
        ' added; SQL Server keeps the id given at creation and lists tempdb, model and msdb as 2
        ' to 4, which have no rows here.
        For Each f In Directory.GetFiles(Folder, "*.db").OrderBy(Function(x) x)
            Exec("INSERT INTO temp.sys_databases VALUES (@p0, @p1)", Path.GetFileNameWithoutExtension(f), id)
            id += 1
        Next
    End Sub

    Private Sub CreateDatabase(st As List(Of Tok), k As Integer)
        Dim nm As String = st(k).Text
        Dim file As String = FileOf(nm)
        If IO.File.Exists(file) Then Throw Errors.Make(1801, "Database '" & nm & "' already exists. Choose a different database name.")
        Dim source As String = Nothing
        FindFileName(st, source)
        If source IsNot Nothing AndAlso st.Any(Function(x) x.IsWord("ATTACH", "ATTACH_REBUILD_LOG")) Then
            If Not IO.File.Exists(source) Then Throw Errors.Make(5120, "Unable to open the physical file """ & source & """.")
            ' FOR ATTACH copies the named file into the data folder, so later changes do not reach
            ' that file, whereas SQL Server uses it in place; otherwise FILENAME, size and
            ' collation options are ignored and an empty database is made in the data folder.
            IO.File.Copy(source, file)
        Else
            Using c As New SqliteConnection("Data Source=" & file & ";Version=3")
                c.Open()
            End Using
        End If
    End Sub

    Private Shared Sub FindFileName(toks As List(Of Tok), ByRef found As String)
        For k As Integer = 0 To toks.Count - 1
            If toks(k).Kind = TK.Group Then FindFileName(toks(k).Items, found)
            If toks(k).IsWord("FILENAME") AndAlso k + 2 < toks.Count AndAlso toks(k + 2).Kind = TK.Str AndAlso found Is Nothing Then found = toks(k + 2).Text
        Next
    End Sub

    Private Sub Backup(st As List(Of Tok))
        Dim nm As String = st(2).Text
        Dim k As Integer = st.FindIndex(Function(x) x.IsWord("DISK"))
        Dim target As String = st(k + 2).Text
        If Not nm.Equals(Db, StringComparison.OrdinalIgnoreCase) Then Attach(nm)
        If IO.File.Exists(target) Then IO.File.Delete(target)
        ' The backup is a plain database file written by VACUUM INTO, and any file already at the
        ' target is deleted first, while SQL Server writes its own backup format and by default
        ' appends a new backup set to an existing device.
        Exec("VACUUM " & If(nm.Equals(Db, StringComparison.OrdinalIgnoreCase), "", QuoteName(nm) & " ") & "INTO @p0", target)
    End Sub

    ''' <summary>RESTORE DATABASE nm FROM DISK = N'file' [WITH REPLACE]: the backup (a database file) becomes nm.</summary>
    Private Sub Restore(st As List(Of Tok))
        Dim nm As String = st(2).Text
        Dim source As String = st(st.FindIndex(Function(x) x.IsWord("DISK")) + 2).Text
        If Not IO.File.Exists(source) Then Throw Errors.Make(3201, "Cannot open backup device '" & source & "'. Operating system error 2(The system cannot find the file specified.).")
        If IO.File.Exists(FileOf(nm)) AndAlso Not st.Any(Function(x) x.IsWord("REPLACE")) Then Throw Errors.Make(3154, "The backup set holds a backup of a database other than the existing '" & nm & "' database.")
        IO.File.Copy(source, FileOf(nm), True)
    End Sub

#End Region

#Region "DDL"

    Private Sub Create(st As List(Of Tok))
        Dim k As Integer = 1
        Dim orAlter As Boolean = False
        If st(k).IsWord("OR") Then
            orAlter = True
            k += 2
        End If
        Select Case st(k).Upper
            Case "TABLE" : CreateTable(st, k + 1)
            Case "VIEW" : CreateView(st, k + 1, False, orAlter)
            Case "UNIQUE", "CLUSTERED", "NONCLUSTERED", "INDEX" : CreateIndex(st, k)
            Case "FUNCTION", "PROC", "PROCEDURE" : StoreRoutine(st, k, False, orAlter)
            Case "DATABASE" : CreateDatabase(st, k + 1)
            Case Else : Throw Errors.Make(102, "Incorrect syntax near '" & st(k).Text & "'.")
        End Select
    End Sub

    Private Sub Alter(st As List(Of Tok))
        Select Case st(1).Upper
            Case "TABLE" : AlterTable(st)
            Case "VIEW" : CreateView(st, 2, True, False)
            Case "FUNCTION", "PROC", "PROCEDURE" : StoreRoutine(st, 1, True, False)
            Case "DATABASE"
            ' ALTER DATABASE is accepted and does nothing, where SQL Server would apply the option
            ' or rename the database.
            Case Else : Throw Errors.Make(102, "Incorrect syntax near '" & st(1).Text & "'.")
        End Select
    End Sub

    Private Function ObjectExists(nm As String) As Boolean
        If Routines.ContainsKey(nm) Then Return True
        If CLng(Scalar("SELECT count(*) FROM sqlite_master WHERE name = @p0 COLLATE NOCASE", nm)) > 0 Then Return True
        Return HasTable("__tsql_views") AndAlso CLng(Scalar("SELECT count(*) FROM __tsql_views WHERE name = @p0 COLLATE NOCASE", nm)) > 0
    End Function

    Private Function AlreadyExists(nm As String) As SqlException
        Return Errors.Make(2714, "There is already an object named '" & nm & "' in the database.")
    End Function

    Private Sub CreateTable(st As List(Of Tok), k As Integer)
        Dim nm As String = ReadName(st, k)
        If ObjectExists(nm) Then Throw AlreadyExists(nm)
        Dim defs As List(Of List(Of Tok)) = SplitCommas(st(k).Items)
        Dim ident As String = Nothing
        For Each d In defs
            If d.Any(Function(x) x.IsWord("IDENTITY")) Then ident = d(0).Text
        Next
        Dim out As New List(Of String)
        For Each d In defs
            Dim s As String
            If IsConstraint(d) Then s = TableConstraint(d, ident) Else s = ColumnDef(d, Nothing)
            If s IsNot Nothing Then out.Add(s)
        Next
        Exec("CREATE TABLE " & QuoteName(nm) & " (" & String.Join(", ", out) & ")")
        IdentityCache.Clear()
    End Sub

    Private Shared Function IsConstraint(d As List(Of Tok)) As Boolean
        Return d(0).IsWord("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK")
    End Function

    ''' <summary>A T-SQL column definition in SQLite's terms. The declared type keeps the T-SQL name
    ''' (SqlClient's types are read from it); an IDENTITY column becomes INTEGER PRIMARY KEY
    ''' AUTOINCREMENT; text compares without case; a length limit becomes a CHECK (error 8152).
    ''' simple is False when SQLite's ALTER TABLE .. ADD COLUMN cannot take the definition.</summary>
    Private Function ColumnDef(d As List(Of Tok), ByRef simple As Boolean?) As String
        Dim name As String = d(0).Text
        Dim typ As String = d(1).Text.ToUpperInvariant()
        Dim j As Integer = 2
        Dim targs As List(Of List(Of Tok)) = Nothing
        If j < d.Count AndAlso d(j).Kind = TK.Group Then
            targs = SplitCommas(d(j).Items)
            j += 1
        End If
        Dim identity, notNull, pk, uq As Boolean
        Dim dflt As List(Of Tok) = Nothing
        Dim extra As New List(Of String)
        While j < d.Count
            Select Case d(j).Upper
                Case "IDENTITY"
                    identity = True
                    ' The seed and increment of IDENTITY(seed, increment) are skipped, so values
                    ' start at 1 and grow by 1 as SQLite's AUTOINCREMENT hands them out, unlike
                    ' SQL Server, which honours both.
                    If j + 1 < d.Count AndAlso d(j + 1).Kind = TK.Group Then j += 1
                Case "NOT"
                    notNull = True
                    j += 1
                Case "PRIMARY"
                    pk = True
                    j += 1
                Case "UNIQUE" : uq = True
                Case "CONSTRAINT", "COLLATE" : j += 1
                Case "DEFAULT"
                    dflt = New List(Of Tok) From {d(j + 1)}
                    j += 1
                    If d(j).IsOp("-") OrElse (d(j).Kind = TK.Word AndAlso j + 1 < d.Count AndAlso d(j + 1).Kind = TK.Group) Then
                        dflt.Add(d(j + 1))
                        j += 1
                    End If
                Case "CHECK"
                    extra.Add("CHECK (" & New Translator(Me).Sql(d(j + 1).Items) & ")")
                    j += 1
                Case "REFERENCES"
                    Dim refs As New List(Of Tok)
                    While j < d.Count AndAlso Not d(j).IsWord("NOT", "NULL", "DEFAULT", "CONSTRAINT", "PRIMARY", "UNIQUE", "CHECK", "COLLATE")
                        refs.Add(d(j))
                        j += 1
                    End While
                    extra.Add(New Translator(Me).Sql(refs))
                    Continue While
            End Select
            j += 1
        End While
        simple = True
        If identity Then
            simple = False
            ' An identity column is declared INTEGER, so ClrType reads it as Long, while SqlClient
            ' returns Integer for an INT IDENTITY column.
            Return QuoteName(name) & " INTEGER PRIMARY KEY AUTOINCREMENT"
        End If
        Dim sb As New StringBuilder(QuoteName(name) & " " & DeclType(typ, targs))
        If notNull Then sb.Append(" NOT NULL")
        If pk Then sb.Append(" PRIMARY KEY")
        If uq Then sb.Append(" UNIQUE")
        If dflt IsNot Nothing Then
            While dflt.Count = 1 AndAlso dflt(0).Kind = TK.Group
                dflt = dflt(0).Items
            End While
            If dflt.All(Function(x) x.Kind = TK.Str OrElse x.Kind = TK.Num OrElse x.IsOp("-") OrElse x.IsWord("NULL")) Then
                sb.Append(" DEFAULT " & Emit(dflt))
            Else
                sb.Append(" DEFAULT (" & New Translator(Me).Sql(dflt) & ")")
                simple = False
            End If
        End If
        ' NOCASE folds only the ASCII letters A to Z, so 'É' and 'é' compare as different, unlike
        ' SQL Server's case-insensitive collations; CHAR(n) values are also not padded with spaces
        ' to n as SQL Server pads them.
        If {"CHAR", "NCHAR", "VARCHAR", "NVARCHAR", "TEXT", "NTEXT", "SYSNAME"}.Contains(typ) Then sb.Append(" COLLATE NOCASE")
        If {"CHAR", "NCHAR", "VARCHAR", "NVARCHAR", "BINARY", "VARBINARY"}.Contains(typ) AndAlso targs IsNot Nothing AndAlso targs(0)(0).Kind = TK.Num Then
            sb.Append(" CONSTRAINT " & QuoteName("len_" & name) & " CHECK (length(" & QuoteName(name) & ") <= " & targs(0)(0).Text & ")")
        End If
        For Each e In extra
            sb.Append(" " & e)
        Next
        If pk OrElse uq OrElse (notNull AndAlso dflt Is Nothing) Then simple = False
        Return sb.ToString()
    End Function

    ''' <summary>The declared type SQLite keeps: the T-SQL name, less (MAX); DECIMAL wider than a
    ''' double is held as text (DECIMALTEXT) so that its digits stay exact.</summary>
    Private Shared Function DeclType(typ As String, targs As List(Of List(Of Tok))) As String
        If targs Is Nothing OrElse targs(0)(0).IsWord("MAX") Then Return typ
        Dim a As String = String.Join(",", targs.Select(Function(x) Emit(x)))
        If (typ = "DECIMAL" OrElse typ = "NUMERIC") AndAlso Val(targs(0)(0).Text) > 18 Then typ = "DECIMALTEXT"
        Return typ & "(" & a & ")"
    End Function

    Private Function TableConstraint(d As List(Of Tok), ident As String) As String
        Dim j As Integer = 0
        Dim prefix As String = ""
        If d(0).IsWord("CONSTRAINT") Then
            prefix = "CONSTRAINT " & QuoteName(d(1).Text) & " "
            j = 2
        End If
        Select Case d(j).Upper
            Case "PRIMARY", "UNIQUE"
                Dim g As Tok = d.Skip(j).First(Function(x) x.Kind = TK.Group)
                Dim cols As List(Of String) = SplitCommas(g.Items).Select(Function(x) x(0).Text).ToList()
                If d(j).IsWord("PRIMARY") AndAlso cols.Count = 1 AndAlso String.Equals(cols(0), ident, StringComparison.OrdinalIgnoreCase) Then Return Nothing
                Return prefix & If(d(j).IsWord("PRIMARY"), "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", cols.Select(Function(x) QuoteName(x))) & ")"
            Case "FOREIGN", "CHECK"
                Return prefix & New Translator(Me).Sql(d.Skip(j).Where(Function(x) Not x.IsWord("NOT", "FOR", "REPLICATION")).ToList())
        End Select
        Return Nothing
    End Function

    Private Sub CreateView(st As List(Of Tok), k As Integer, alter As Boolean, orAlter As Boolean)
        Dim nm As String = ReadName(st, k)
        Dim cols As String = ""
        If st(k).Kind = TK.Group Then
            cols = "(" & Emit(st(k).Items) & ") "
            k += 1
        End If
        While Not st(k).IsWord("AS")
            k += 1
        End While
        Dim tr As New Translator(Me)
        Dim body As String = cols & "AS " & tr.Sql(st.Skip(k + 1).ToList())
        Dim exists As Boolean = ObjectExists(nm)
        If alter AndAlso Not exists Then Throw Errors.Make(208, "Invalid object name '" & nm & "'.")
        If Not alter AndAlso Not orAlter AndAlso exists Then Throw AlreadyExists(nm)
        Exec("SAVEPOINT view_change")
        Try
            Exec("DROP VIEW IF EXISTS main." & QuoteName(nm))
            Exec("DROP VIEW IF EXISTS temp." & QuoteName(nm))
            If HasTable("__tsql_views") Then Exec("DELETE FROM __tsql_views WHERE name = @p0 COLLATE NOCASE", nm)
            If tr.Schemas.Count = 0 Then
                Exec("CREATE VIEW " & QuoteName(nm) & " " & body)
            Else
                ' SQLite lets only a TEMP view reach another database: the definition is kept in the
                ' database and the view is made again on every connection.
                For Each s In tr.Schemas
                    Attach(s)
                Next
                Exec("CREATE TABLE IF NOT EXISTS __tsql_views (name TEXT PRIMARY KEY COLLATE NOCASE, definition TEXT, schemas TEXT)")
                Exec("INSERT INTO __tsql_views VALUES (@p0, @p1, @p2)", nm, body, String.Join("|", tr.Schemas))
                Exec("CREATE TEMP VIEW " & QuoteName(nm) & " " & body)
            End If
            Exec("RELEASE view_change")
        Catch
            Exec("ROLLBACK TO view_change")
            Exec("RELEASE view_change")
            Throw
        End Try
    End Sub

    Private Sub CreateIndex(st As List(Of Tok), k As Integer)
        Dim unique As Boolean = False
        While Not st(k).IsWord("INDEX")
            If st(k).IsWord("UNIQUE") Then unique = True
            k += 1
        End While
        Dim iname As String = st(k + 1).Text
        k += 3
        Dim tname As String = ReadName(st, k)
        Dim cols = SplitCommas(st(k).Items).Select(Function(x) QuoteName(x(0).Text))
        ' Only the first token of each key column is used, so ASC or DESC, INCLUDE columns, a
        ' WHERE filter and WITH options are dropped, and CLUSTERED or NONCLUSTERED changes
        ' nothing.
        Exec("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & QuoteName(iname) & " ON " & QuoteName(tname) & " (" & String.Join(", ", cols) & ")")
    End Sub

    Private Sub AlterTable(st As List(Of Tok))
        Dim k As Integer = 2
        Dim nm As String = ReadName(st, k)
        If st(k).IsWord("WITH") Then k += 2
        Dim rest As List(Of Tok) = st.Skip(k + 1).ToList()
        Select Case st(k).Upper
            Case "ADD"
                Dim items As List(Of List(Of Tok)) = SplitCommas(rest)
                If IsConstraint(items(0)) Then
                    Dim ident As String = IdentityOf(nm)
                    Dim adds As List(Of String) = items.Select(Function(x) TableConstraint(x, ident)).Where(Function(x) x IsNot Nothing).ToList()
                    If adds.Count > 0 Then Rebuild(nm, Sub(defs) defs.AddRange(adds.Select(Function(x) {"", x})))
                Else
                    Dim have As New HashSet(Of String)(QueryTable("PRAGMA table_info(" & QuoteName(nm) & ")").Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("name"))), StringComparer.OrdinalIgnoreCase)
                    If have.Count = 0 Then Throw Errors.Make(4902, "Cannot find the object """ & nm & """ because it does not exist or you do not have permissions.")
                    Dim allSimple As Boolean = True
                    Dim defs As New List(Of String())
                    For Each item In items
                        If have.Contains(item(0).Text) Then Throw Errors.Make(2705, "Column names in each table must be unique. Column name '" & item(0).Text & "' in table '" & nm & "' is specified more than once.")
                        Dim simple As Boolean? = Nothing
                        defs.Add({item(0).Text, ColumnDef(item, simple)})
                        allSimple = allSimple AndAlso simple.Value
                    Next
                    If allSimple Then
                        InSavepoint(Sub()
                                        For Each d In defs
                                            Exec("ALTER TABLE " & QuoteName(nm) & " ADD COLUMN " & d(1))
                                        Next
                                    End Sub)
                    Else
                        Rebuild(nm, Sub(list) list.AddRange(defs))
                    End If
                End If
            Case "ALTER"
                Dim col As List(Of Tok) = rest.Skip(1).ToList()
                Dim simple As Boolean? = Nothing
                Dim def As String = ColumnDef(col, simple)
                Rebuild(nm, Sub(list)
                                Dim i As Integer = list.FindIndex(Function(x) String.Equals(x(0), col(0).Text, StringComparison.OrdinalIgnoreCase))
                                If i < 0 Then Throw Errors.Make(4924, "ALTER TABLE ALTER COLUMN failed because column '" & col(0).Text & "' does not exist in table '" & nm & "'.")
                                Dim old As List(Of Tok) = Lexer.Parse(list(i)(1))
                                Dim dk As Integer = old.FindIndex(Function(x) x.IsWord("DEFAULT"))
                                Dim keep As String = ""
                                If dk >= 0 AndAlso Not def.Contains(" DEFAULT ") Then
                                    keep = " DEFAULT " & Emit(old.GetRange(dk + 1, If(old(dk + 1).IsOp("-"), 2, 1)))
                                End If
                                list(i) = {col(0).Text, def & keep}
                            End Sub)
            Case "DROP"
                If rest(0).IsWord("COLUMN") Then
                    For Each c In SplitCommas(rest.Skip(1).ToList())
                        Exec("ALTER TABLE " & QuoteName(nm) & " DROP COLUMN " & QuoteName(c(0).Text))
                    Next
                Else
                    Dim cname As String = rest(If(rest(0).IsWord("CONSTRAINT"), 1, 0)).Text
                    Rebuild(nm, Sub(list) list.RemoveAll(Function(x) x(0) = "" AndAlso Lexer.Parse(x(1))(1).Text.Equals(cname, StringComparison.OrdinalIgnoreCase)))
                End If
            Case Else
                Throw Errors.Make(102, "Incorrect syntax near '" & st(k).Text & "'.")
        End Select
        IdentityCache.Clear()
    End Sub

    Private Sub InSavepoint(work As Action)
        Exec("SAVEPOINT ddl")
        Try
            work()
            Exec("RELEASE ddl")
        Catch
            Exec("ROLLBACK TO ddl")
            Exec("RELEASE ddl")
            Throw
        End Try
    End Sub

    ''' <summary>Makes a table anew with edited definitions (name, SQLite text) and copies its rows:
    ''' SQLite's way to change a column or add a constraint. A row that breaks the new definition
    ''' fails the change with SQL Server's error, and the table stays as it was.</summary>
    Private Sub Rebuild(table As String, edit As Action(Of List(Of String())))
        Dim sql As Object = Scalar("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", table)
        If sql Is Nothing Then Throw Errors.Make(4902, "Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
        Dim grp As Tok = Lexer.Parse(CStr(sql)).First(Function(x) x.Kind = TK.Group)
        Dim defs As New List(Of String())
        For Each d In SplitCommas(grp.Items)
            defs.Add({If(IsConstraint(d), "", d(0).Text), Emit(d)})
        Next
        Dim oldCols As List(Of String) = defs.Where(Function(x) x(0) <> "").Select(Function(x) x(0)).ToList()
        edit(defs)
        Dim common As String = String.Join(", ", defs.Where(Function(x) x(0) <> "" AndAlso oldCols.Contains(x(0), StringComparer.OrdinalIgnoreCase)).Select(Function(x) QuoteName(x(0))))
        Dim others As List(Of String) = QueryTable("SELECT sql FROM sqlite_master WHERE tbl_name = @p0 COLLATE NOCASE AND type IN ('index', 'trigger') AND sql IS NOT NULL", table).
            Rows.Cast(Of DataRow)().Select(Function(x) CStr(x(0))).ToList()
        Dim hasSeq As Boolean = HasTable("sqlite_sequence")
        Dim seq As Object = If(hasSeq, Scalar("SELECT seq FROM sqlite_sequence WHERE name = @p0 COLLATE NOCASE", table), Nothing)
        Dim fkOff As Boolean = Not InTran
        If fkOff Then Exec("PRAGMA foreign_keys = OFF")
        Exec("PRAGMA legacy_alter_table = ON")
        Try
            InSavepoint(Sub()
                            Exec("CREATE TABLE [__rebuild] (" & String.Join(", ", defs.Select(Function(x) x(1))) & ")")
                            Exec("INSERT INTO [__rebuild] (" & common & ") SELECT " & common & " FROM " & QuoteName(table))
                            Exec("DROP TABLE " & QuoteName(table))
                            Exec("ALTER TABLE [__rebuild] RENAME TO " & QuoteName(table))
                            For Each o In others
                                Exec(o)
                            Next
                            If seq IsNot Nothing Then ResetSequence(table, seq)
                            If QueryTable("PRAGMA foreign_key_check(" & QuoteName(table) & ")").Rows.Count > 0 Then
                                Throw Errors.Make(547, "The ALTER TABLE statement conflicted with the FOREIGN KEY constraint. The conflict occurred in table '" & table & "'.")
                            End If
                        End Sub)
        Finally
            Exec("PRAGMA legacy_alter_table = OFF")
            If fkOff Then Exec("PRAGMA foreign_keys = ON")
        End Try
    End Sub

    ''' <summary>Sets the last identity value handed out (Nothing: none yet, as after TRUNCATE).</summary>
    Private Sub ResetSequence(table As String, seq As Object)
        If Not HasTable("sqlite_sequence") Then Return
        Exec("DELETE FROM sqlite_sequence WHERE name = @p0 COLLATE NOCASE", table)
        If seq IsNot Nothing Then Exec("INSERT INTO sqlite_sequence (name, seq) VALUES (@p0, @p1)", table, seq)
    End Sub

    Private Sub Dbcc(st As List(Of Tok))
        ' Any DBCC command other than CHECKIDENT is accepted and does nothing.
        If Not st(1).IsWord("CHECKIDENT") Then Return
        Dim a As List(Of List(Of Tok)) = SplitCommas(st(2).Items)
        Dim nm As String = a(0)(0).Text.Replace("[", "").Replace("]", "")
        If nm.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase) Then nm = nm.Substring(4)
        If IdentityOf(nm) = "" Then Throw Errors.Make(7997, "'" & nm & "' does not contain an identity column.")
        ' Without RESEED and a value, CHECKIDENT changes nothing and reports nothing, whereas SQL
        ' Server reports the current identity value and may correct it.
        If a.Count >= 3 AndAlso a(1)(0).IsWord("RESEED") Then
            ' SQL Server hands out the new seed itself next when the table has never had rows (or
            ' was truncated), and seed + 1 otherwise.
            Dim used As Boolean = Scalar("SELECT seq FROM sqlite_sequence WHERE name = @p0 COLLATE NOCASE", nm) IsNot Nothing
            Dim n As Long = CLng(Val(Emit(a(2))))
            ResetSequence(nm, If(used, n, n - 1))
        End If
    End Sub

    Private Sub Drop(st As List(Of Tok))
        Dim kind As String = st(1).Upper
        Dim k As Integer = 2
        Dim ifExists As Boolean = st(k).IsWord("IF")
        If ifExists Then k += 2
        Dim names As New List(Of String)
        While k < st.Count
            names.Add(ReadName(st, k))
            If kind = "INDEX" AndAlso k < st.Count AndAlso st(k).IsWord("ON") Then
                k += 1
                ReadName(st, k)
            End If
            If k < st.Count AndAlso st(k).IsOp(",") Then k += 1 Else Exit While
        End While
        For Each nm In names
            Select Case kind
                Case "TABLE", "VIEW", "INDEX"
                    Dim isMeta As Boolean = kind = "VIEW" AndAlso HasTable("__tsql_views") AndAlso CLng(Scalar("SELECT count(*) FROM __tsql_views WHERE name = @p0 COLLATE NOCASE", nm)) > 0
                    Dim found As Boolean = isMeta OrElse CLng(Scalar("SELECT count(*) FROM sqlite_master WHERE type = @p0 AND name = @p1 COLLATE NOCASE", kind.ToLowerInvariant(), nm)) > 0
                    If Not found Then
                        If ifExists Then Continue For
                        Throw Errors.Make(3701, "Cannot drop the " & kind.ToLowerInvariant() & " '" & nm & "', because it does not exist or you do not have permission.")
                    End If
                    If isMeta Then
                        Exec("DELETE FROM __tsql_views WHERE name = @p0 COLLATE NOCASE", nm)
                        Exec("DROP VIEW IF EXISTS temp." & QuoteName(nm))
                    End If
                    Exec("DROP " & kind & " IF EXISTS main." & QuoteName(nm))
                Case "FUNCTION", "PROC", "PROCEDURE"
                    If Not Routines.ContainsKey(nm) Then
                        If ifExists Then Continue For
                        Throw Errors.Make(3701, "Cannot drop the " & kind.ToLowerInvariant() & " '" & nm & "', because it does not exist or you do not have permission.")
                    End If
                    Exec("DELETE FROM __tsql_routines WHERE name = @p0 COLLATE NOCASE", nm)
                    Routines.Remove(nm)
                Case "DATABASE"
                    If nm.Equals(Db, StringComparison.OrdinalIgnoreCase) Then Throw Errors.Make(3702, "Cannot drop database """ & nm & """ because it is currently in use.")
                    If Not IO.File.Exists(FileOf(nm)) Then
                        If ifExists Then Continue For
                        Throw Errors.Make(3701, "Cannot drop the database '" & nm & "', because it does not exist or you do not have permission.")
                    End If
                    If Attached.Remove(nm) Then Exec("DETACH DATABASE " & QuoteName(nm))
                    SqliteConnection.ClearAllPools()
                    IO.File.Delete(FileOf(nm))
            End Select
        Next
        IdentityCache.Clear()
    End Sub

#End Region

#Region "Functions and procedures"

    Private Sub StoreRoutine(st As List(Of Tok), k As Integer, alter As Boolean, orAlter As Boolean)
        Dim def As New List(Of Tok) From {New Tok(TK.Word, "CREATE")}
        def.AddRange(st.Skip(k))
        Dim r As Routine = ParseRoutine(def, 1)
        Dim exists As Boolean = ObjectExists(r.Name)
        If alter AndAlso Not Routines.ContainsKey(r.Name) Then Throw Errors.Make(208, "Invalid object name '" & r.Name & "'.")
        If Not alter AndAlso Not orAlter AndAlso exists Then Throw AlreadyExists(r.Name)
        Exec("CREATE TABLE IF NOT EXISTS __tsql_routines (name TEXT PRIMARY KEY COLLATE NOCASE, definition TEXT)")
        Exec("DELETE FROM __tsql_routines WHERE name = @p0", r.Name)
        Exec("INSERT INTO __tsql_routines VALUES (@p0, @p1)", r.Name, Emit(def, True))
        Routines(r.Name) = r
    End Sub

    ''' <summary>CREATE FUNCTION/PROCEDURE text from the kind word at k: name, parameters, body.
    ''' A scalar function is kept as the expression it returns, an inline table function as its
    ''' query; both are put in place where they are called.</summary>
    Private Function ParseRoutine(st As List(Of Tok), k As Integer) As Routine
        Dim kind As String = st(k).Upper
        k += 1
        Dim r As New Routine With {.Name = ReadName(st, k)}
        Dim ps As List(Of Tok)
        If k < st.Count AndAlso st(k).Kind = TK.Group Then
            ps = st(k).Items
            k += 1
        Else
            ps = New List(Of Tok)
            While Not st(k).IsWord("AS", "WITH", "RETURNS")
                ps.Add(st(k))
                k += 1
            End While
        End If
        For Each p In SplitCommas(ps).Where(Function(x) x.Count > 0)
            Dim rp As New RoutineParam With {.Name = p(0).Text, .IsOutput = p.Any(Function(x) x.IsWord("OUTPUT", "OUT"))}
            Dim eq As Integer = p.FindIndex(Function(x) x.IsOp("="))
            If eq >= 0 Then rp.DefaultValue = p.Skip(eq + 1).Where(Function(x) Not x.IsWord("OUTPUT", "OUT", "READONLY")).ToList()
            r.Params.Add(rp)
        Next
        Dim isTable As Boolean = kind = "FUNCTION" AndAlso st(k + 1).IsWord("TABLE")
        While Not st(k).IsWord("AS")
            k += 1
        End While
        Dim body As List(Of Tok) = st.Skip(k + 1).ToList()
        If kind = "FUNCTION" Then
            Dim ret As Integer = body.FindIndex(Function(x) x.IsWord("RETURN"))
            Dim expr As List(Of Tok) = body.Skip(ret + 1).ToList()
            ' A scalar function keeps only the expression after its first RETURN; DECLARE, SET and
            ' other statements before it are dropped, so a multi-statement function does not run
            ' as it would on SQL Server.
            If body(0).IsWord("BEGIN") Then expr = expr.Take(expr.FindLastIndex(Function(x) x.IsWord("END"))).ToList()
            expr.RemoveAll(Function(x) x.IsOp(";"))
            If isTable AndAlso expr.Count = 1 AndAlso expr(0).Kind = TK.Group Then expr = expr(0).Items
            r.Kind = If(isTable, "T"c, "F"c)
            r.Body = expr
        Else
            r.Kind = "P"c
            r.Body = body
        End If
        Return r
    End Function

    Private Sub ExecCall(st As List(Of Tok), sc As Scope)
        If st(1).Kind = TK.Group Then
            Dim text As String = CStr(Eval(st(1).Items, sc))
            RunTokens(Lexer.Parse(text), New Scope With {.Results = sc.Results})
            Return
        End If
        Dim k As Integer = 1
        ' In EXEC @rc = proc the variable is skipped and never set, since no return status is
        ' kept.
        If st(k).Kind = TK.Var AndAlso st(k + 1).IsOp("=") Then k += 2
        Dim nm As String = ReadName(st, k)
        Dim args As List(Of List(Of Tok)) = If(k < st.Count, SplitCommas(st.Skip(k).ToList()), New List(Of List(Of Tok)))
        Dim isSql As Boolean = nm.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase)
        Dim r As Routine = Nothing
        Dim keys As New List(Of String)
        If isSql Then
            keys.AddRange({"", ""})
            If args.Count > 1 Then
                keys.AddRange(SplitCommas(Lexer.Parse(CStr(Eval(args(1), sc)))).Select(Function(x) VarKey(x(0).Text)))
            End If
        ElseIf Not Routines.TryGetValue(nm, r) OrElse r.Kind <> "P"c Then
            Throw Errors.Make(2812, "Could not find stored procedure '" & nm & "'.")
        Else
            keys.AddRange(r.Params.Select(Function(p) VarKey(p.Name)))
        End If
        Dim vars As New Dictionary(Of String, Object)
        Dim outs As New Dictionary(Of String, String)
        Dim stmtText As Object = Nothing
        For i As Integer = 0 To args.Count - 1
            Dim a As List(Of Tok) = args(i)
            Dim key As String = If(i < keys.Count, keys(i), Nothing)
            If a.Count > 2 AndAlso a(0).Kind = TK.Var AndAlso a(1).IsOp("=") Then
                key = VarKey(a(0).Text)
                a = a.Skip(2).ToList()
            End If
            If key Is Nothing OrElse Not keys.Contains(key) Then Throw Errors.Make(8144, "Procedure or function " & nm & " has too many arguments specified.")
            If a.Last().IsWord("OUTPUT", "OUT") Then
                a = a.Take(a.Count - 1).ToList()
                If a.Count = 1 AndAlso a(0).Kind = TK.Var Then outs(key) = VarKey(a(0).Text)
            End If
            If isSql AndAlso i = 0 Then
                stmtText = Eval(a, sc)
            ElseIf Not (isSql AndAlso i = 1) AndAlso Not (a.Count = 1 AndAlso a(0).IsWord("DEFAULT")) Then
                vars(key) = Eval(a, sc)
            End If
        Next
        If isSql Then
            RunTokens(Lexer.Parse(CStr(stmtText)), New Scope With {.Vars = vars, .Results = sc.Results})
        Else
            RunProcedure(r, vars, sc.Results)
        End If
        For Each o In outs
            sc.Vars(o.Value) = vars(o.Key)
        Next
    End Sub

    ''' <summary>A command of type StoredProcedure: its parameters are the procedure's, by name.</summary>
    Public Function CallProcedure(name As String, vars As Dictionary(Of String, Object), results As List(Of DataTable)) As Integer
        Dim k As Integer = 0
        Dim nm As String = ReadName(Lexer.Parse(name), k)
        Dim r As Routine = Nothing
        If Not Routines.TryGetValue(nm, r) OrElse r.Kind <> "P"c Then Throw Errors.Make(2812, "Could not find stored procedure '" & nm & "'.")
        For Each key In vars.Keys
            If Not r.Params.Any(Function(p) VarKey(p.Name) = key) Then Throw Errors.Make(8145, "@" & key & " is not a parameter for procedure " & nm & ".")
        Next
        Return RunProcedure(r, vars, results)
    End Function

    ''' <summary>Runs a stored procedure; vars holds the arguments by VarKey and receives the
    ''' parameters' final values (OUTPUT).</summary>
    Public Function RunProcedure(r As Routine, vars As Dictionary(Of String, Object), results As List(Of DataTable)) As Integer
        Dim ns As New Scope With {.Results = results}
        For Each p In r.Params
            Dim key As String = VarKey(p.Name)
            Dim v As Object = Nothing
            If vars.TryGetValue(key, v) Then
                ns.Vars(key) = v
            ElseIf p.DefaultValue IsNot Nothing Then
                ns.Vars(key) = Eval(p.DefaultValue, ns)
            Else
                Throw Errors.Make(201, "Procedure or function '" & r.Name & "' expects parameter '" & p.Name & "', which was not supplied.")
            End If
        Next
        RunTokens(r.Body, ns)
        For Each p In r.Params
            vars(VarKey(p.Name)) = ns.Vars(VarKey(p.Name))
        Next
        Return ns.Affected
    End Function

#End Region
End Class
