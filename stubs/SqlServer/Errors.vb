' Stand-in for SQL Server (not the real server): its errors. Every failure is raised as
' System.Data.SqlClient.SqlException with SQL Server's own error number, as SqlClient does, since
' the program reads e.Number (2627 for a duplicate key). SqlException has no public constructor,
' so it is built the way SqlClient builds it, through its internal factory.
Imports System.Reflection
Imports System.Text.RegularExpressions

Friend Module Errors
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Public Function Make(number As Integer, message As String) As SqlException
        Dim ctor = GetType(SqlError).GetConstructors(Flags).OrderByDescending(Function(c) c.GetParameters().Length).First()
        Dim ints As Integer = 0, bytes As Integer = 0, strs As Integer = 0
        Dim args As New List(Of Object)
        For Each p In ctor.GetParameters()
            Dim t As Type = p.ParameterType
            If t Is GetType(Integer) Then
                args.Add(If(ints = 0, number, 1)) : ints += 1
            ElseIf t Is GetType(Byte) Then
                args.Add(If(bytes = 0, CByte(1), CByte(16))) : bytes += 1
            ElseIf t Is GetType(String) Then
                args.Add({"SqlServer stand-in", message, ""}(Math.Min(strs, 2))) : strs += 1
            ElseIf t.IsValueType Then
                args.Add(Activator.CreateInstance(t))
            Else
                args.Add(Nothing)
            End If
        Next
        Dim err = ctor.Invoke(args.ToArray())
        Dim coll = Activator.CreateInstance(GetType(SqlErrorCollection), True)
        GetType(SqlErrorCollection).GetMethod("Add", Flags).Invoke(coll, {err})
        Dim create = GetType(SqlException).GetMethods(BindingFlags.NonPublic Or BindingFlags.Static).
            Where(Function(m) m.Name = "CreateException").OrderBy(Function(m) m.GetParameters().Length).First()
        Dim cargs As New List(Of Object) From {coll, "16.00.1000"}
        For Each p In create.GetParameters().Skip(2)
            cargs.Add(If(p.ParameterType.IsValueType, Activator.CreateInstance(p.ParameterType), Nothing))
        Next
        Return DirectCast(create.Invoke(Nothing, cargs.ToArray()), SqlException)
    End Function

    ''' <summary>SQLite's failure as the error SQL Server gives for the same fault.</summary>
    Public Function FromSqlite(ex As SqliteException) As SqlException
        Dim m As String = ex.Message
        Dim detail As String = m.Substring(m.LastIndexOf(vbLf, StringComparison.Ordinal) + 1).Trim()
        Dim tail As String = detail.Substring(detail.IndexOf(":"c) + 1).Trim()
        If m.Contains("UNIQUE constraint failed") Then
            ' Every SQLite UNIQUE failure becomes 2627 with PRIMARY KEY wording and the
            ' table.column in brackets. SQL Server instead names the constraint, shows the
            ' duplicate key value, and uses 2601 when a unique index, not a constraint, is broken.
            Return Make(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object 'dbo." & tail.Split("."c)(0) & "'. (" & tail & ")")
        ElseIf m.Contains("FOREIGN KEY constraint failed") Then
            Return Make(547, "The statement conflicted with the FOREIGN KEY constraint.")
        ElseIf m.Contains("NOT NULL constraint failed") Then
            Dim parts = tail.Split("."c)
            Return Make(515, "Cannot insert the value NULL into column '" & parts.Last() & "', table '" & parts(0) & "'; column does not allow nulls. INSERT fails.")
        ElseIf m.Contains("CHECK constraint failed: len_") Then
            Return Make(8152, "String or binary data would be truncated.")
        ElseIf m.Contains("CHECK constraint failed") Then
            Return Make(547, "The statement conflicted with the CHECK constraint.")
        ElseIf Regex.IsMatch(m, "no such (table|view)") Then
            Return Make(208, "Invalid object name '" & tail.Replace("main.", "") & "'.")
        ElseIf m.Contains("no such column") Then
            Return Make(207, "Invalid column name '" & tail & "'.")
        ElseIf m.Contains("no such function") Then
            Return Make(195, "'" & tail & "' is not a recognized built-in function name.")
        ElseIf m.Contains("already exists") Then
            Return Make(2714, "There is already an object named '" & Regex.Match(detail, "\S+ (\S+) already exists").Groups(1).Value & "' in the database.")
        ElseIf m.Contains("duplicate column name") Then
            Return Make(2705, "Column names in each table must be unique. Column name '" & tail & "' is specified more than once.")
        ElseIf m.Contains("values were supplied") OrElse m.Contains("values for") Then
            Return Make(213, "Column name or number of supplied values does not match table definition.")
        ElseIf m.Contains("syntax error") OrElse m.Contains("incomplete input") Then
            Return Make(102, "Incorrect syntax (" & detail & ").")
        ElseIf m.Contains("locked") OrElse m.Contains("busy") Then
            Return Make(1222, "Lock request time out period exceeded.")
        End If
        ' Any failure not matched above becomes 50000 with SQLite's own text, a number SQL Server
        ' keeps for messages raised with RAISERROR.
        Return Make(50000, detail)
    End Function
End Module
