' Stand-in for SQL Server (not the real server): the ADO.NET provider (factory, connection, command,
' parameter, adapter, transaction). Connection string keys as SqlClient's: "Data Source" is the data
' folder and "Initial Catalog" the database, one <name>.db file there; User ID and Password are
' taken but not checked, since SQLite has no logins.

Public NotInheritable Class SqlServerFactory
    Inherits DbProviderFactory

    Public Shared ReadOnly Instance As New SqlServerFactory()

    Public Overrides Function CreateConnection() As DbConnection
        Return New SqlServerConnection()
    End Function
    Public Overrides Function CreateCommand() As DbCommand
        Return New SqlServerCommand()
    End Function
    Public Overrides Function CreateParameter() As DbParameter
        Return New SqlServerParameter()
    End Function
    Public Overrides Function CreateDataAdapter() As DbDataAdapter
        Return New SqlServerDataAdapter()
    End Function
    Public Overrides Function CreateConnectionStringBuilder() As DbConnectionStringBuilder
        ' This gives a plain DbConnectionStringBuilder, which takes any key and converts no value.
        ' SqlClientFactory returns a SqlConnectionStringBuilder with typed, checked keys.
        Return New DbConnectionStringBuilder()
    End Function
End Class

Public Class SqlServerConnection
    Inherits DbConnection

    Private cs As String = ""
    Private S As Session

    Public Sub New()
    End Sub
    Public Sub New(connectionString As String)
        cs = connectionString
    End Sub

    Friend ReadOnly Property Session As Session
        Get
            If S Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            Return S
        End Get
    End Property

    Public Overrides Property ConnectionString As String
        Get
            Return cs
        End Get
        Set(value As String)
            cs = If(value, "")
        End Set
    End Property

    Private Function Setting(ParamArray keys() As String) As String
        Dim b As New DbConnectionStringBuilder() With {.ConnectionString = cs}
        Dim v As Object = Nothing
        For Each k In keys
            If b.TryGetValue(k, v) Then Return CStr(v)
        Next
        Return ""
    End Function

    Public Overrides ReadOnly Property Database As String
        Get
            Return If(S Is Nothing, Setting("Initial Catalog", "Database"), S.Db)
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Setting("Data Source", "Server", "Address", "Addr", "Network Address")
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            ' This fixed version is given even while the connection is closed, where
            ' SqlConnection.ServerVersion throws InvalidOperationException until the connection is
            ' open.
            Return "16.00.1000"
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return If(S Is Nothing, ConnectionState.Closed, ConnectionState.Open)
        End Get
    End Property

    ''' <summary>The data folder: Data Source, with %VARIABLES% expanded (a relative path from the current folder).</summary>
    Public ReadOnly Property Folder As String
        Get
            Dim f As String = Environment.ExpandEnvironmentVariables(DataSource)
            Return Path.GetFullPath(If(f = "", ".", f))
        End Get
    End Property

    Public Overrides Sub Open()
        If S IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed.")
        Try
            S = New Session(Folder, Database)
        Catch ex As SqliteException
            Throw Errors.FromSqlite(ex)
        End Try
    End Sub

    Public Overrides Sub Close()
        If S IsNot Nothing Then S.Close()
        S = Nothing
    End Sub

    Public Overrides Sub ChangeDatabase(databaseName As String)
        Session.Open(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
        ' The isolation level is only stored and reported back and never reaches the session, so
        ' every level behaves alike; SqlClient sets the requested level on the server.
        Session.Tran("BEGIN")
        Return New SqlServerTransaction(Me, isolationLevel)
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqlServerCommand() With {.Connection = Me}
    End Function

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then Close()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class SqlServerTransaction
    Inherits DbTransaction

    Private ReadOnly conn As SqlServerConnection
    Private ReadOnly level As IsolationLevel
    Private done As Boolean

    Friend Sub New(c As SqlServerConnection, l As IsolationLevel)
        conn = c
        level = l
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return conn
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return level
        End Get
    End Property

    ''' <summary>
    ''' Commit and Rollback never check done, so a second call goes to the session again, where
    ''' SqlTransaction throws InvalidOperationException once it has completed.
    ''' </summary>
    Public Overrides Sub Commit()
        conn.Session.Tran("COMMIT")
        done = True
    End Sub

    Public Overrides Sub Rollback()
        conn.Session.Tran("ROLLBACK")
        done = True
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso Not done AndAlso conn.State = ConnectionState.Open Then Rollback()
        MyBase.Dispose(disposing)
    End Sub
End Class

Public Class SqlServerCommand
    Inherits DbCommand

    Private conn As SqlServerConnection
    Private ReadOnly params As New SqlServerParameterCollection()

    Public Overrides Property CommandText As String = ""
    ''' <summary>
    ''' Run never reads CommandTimeout, so no command is stopped after it, whereas SqlCommand fails
    ''' with a timeout error once a command runs past this many seconds.
    ''' </summary>
    Public Overrides Property CommandTimeout As Integer = 30
    Public Overrides Property CommandType As CommandType = CommandType.Text
    Public Overrides Property DesignTimeVisible As Boolean
    Public Overrides Property UpdatedRowSource As UpdateRowSource
    Protected Overrides Property DbTransaction As DbTransaction

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return conn
        End Get
        Set(value As DbConnection)
            conn = DirectCast(value, SqlServerConnection)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return params
        End Get
    End Property

    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New SqlServerParameter()
    End Function

    Private Function Run(ByRef affected As Integer) As List(Of DataTable)
        If conn Is Nothing OrElse conn.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("The command requires an open and available Connection.")
        End If
        Dim vars As New Dictionary(Of String, Object)
        For Each p As SqlServerParameter In params
            vars(VarKey(p.ParameterName)) = p.Bound()
        Next
        Dim results As New List(Of DataTable)
        Try
            If CommandType = CommandType.StoredProcedure Then
                affected = conn.Session.CallProcedure(CommandText, vars, results)
            Else
                affected = conn.Session.Run(CommandText, vars, results)
            End If
        Catch ex As SqliteException
            Throw Errors.FromSqlite(ex)
        End Try
        For Each p As SqlServerParameter In params
            Dim v As Object = Nothing
            If p.Direction <> ParameterDirection.Input AndAlso vars.TryGetValue(VarKey(p.ParameterName), v) Then p.Value = v
        Next
        Return results
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        Dim n As Integer
        Run(n)
        Return n
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Dim n As Integer
        Dim res As List(Of DataTable) = Run(n)
        If res.Count = 0 OrElse res(0).Rows.Count = 0 OrElse res(0).Columns.Count = 0 Then Return Nothing
        Return res(0).Rows(0)(0)
    End Function

    Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
        Dim n As Integer
        Dim ds As New DataSet()
        For Each t In Run(n)
            ds.Tables.Add(t)
        Next
        If ds.Tables.Count = 0 Then ds.Tables.Add(New DataTable())
        ' The whole batch has already run into the DataSet, so CloseConnection shuts the
        ' connection before the reader is even returned; SqlClient closes it only when the reader
        ' is closed.
        If (behavior And CommandBehavior.CloseConnection) <> 0 Then conn.Close()
        Return ds.CreateDataReader()
    End Function
End Class

Public Class SqlServerParameter
    Inherits DbParameter

    Private type As DbType = DbType.String
    Private typed As Boolean

    Public Overrides Property DbType As DbType
        Get
            Return type
        End Get
        Set(value As DbType)
            type = value
            typed = True
        End Set
    End Property

    Public Overrides Sub ResetDbType()
        type = DbType.String
        typed = False
    End Sub

    Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
    Public Overrides Property IsNullable As Boolean
    Public Overrides Property ParameterName As String = ""
    Public Overrides Property Size As Integer
    Public Overrides Property SourceColumn As String = ""
    Public Overrides Property SourceColumnNullMapping As Boolean
    Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
    Public Overrides Property Value As Object

    ''' <summary>The value as SqlClient sends it: converted to the parameter's type when one was set,
    ''' text cut to Size when a size was given.</summary>
    Friend Function Bound() As Object
        Dim v As Object = Value
        If v Is Nothing OrElse v Is DBNull.Value Then Return DBNull.Value
        If Not typed Then Return v
        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Select Case type
            Case DbType.AnsiString, DbType.String, DbType.AnsiStringFixedLength, DbType.StringFixedLength, DbType.Xml
                Dim s As String = Convert.ToString(v, inv)
                If Size > 0 AndAlso s.Length > Size Then s = s.Substring(0, Size)
                Return s
            ' Every integer type comes out as Int64 with no range check, so 70000 passes for an
            ' Int16 parameter, where SqlClient's conversion to the parameter's own type fails.
            Case DbType.Int64, DbType.Int32, DbType.Int16, DbType.Byte, DbType.SByte, DbType.UInt16, DbType.UInt32, DbType.UInt64
                Return Convert.ToInt64(v, inv)
            Case DbType.Decimal, DbType.Currency, DbType.VarNumeric
                Return Convert.ToDecimal(v, inv)
            Case DbType.Double, DbType.Single
                Return Convert.ToDouble(v, inv)
            Case DbType.Boolean
                Return Convert.ToBoolean(v, inv)
            Case DbType.DateTime, DbType.Date, DbType.DateTime2, DbType.Time
                Return Convert.ToDateTime(v, inv)
            Case DbType.Guid
                Return v.ToString()
        End Select
        Return v
    End Function
End Class

Public Class SqlServerParameterCollection
    Inherits DbParameterCollection

    Private ReadOnly items As New List(Of SqlServerParameter)

    Public Overrides ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property
    Public Overrides ReadOnly Property SyncRoot As Object
        Get
            Return items
        End Get
    End Property
    Public Overrides ReadOnly Property IsFixedSize As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property IsReadOnly As Boolean
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property IsSynchronized As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overrides Function Add(value As Object) As Integer
        items.Add(DirectCast(value, SqlServerParameter))
        Return items.Count - 1
    End Function
    Public Overrides Sub AddRange(values As Array)
        For Each v In values
            Add(v)
        Next
    End Sub
    Public Overrides Sub Clear()
        items.Clear()
    End Sub
    Public Overrides Function Contains(value As Object) As Boolean
        Return items.Contains(TryCast(value, SqlServerParameter))
    End Function
    Public Overrides Function Contains(value As String) As Boolean
        Return IndexOf(value) >= 0
    End Function
    Public Overrides Sub CopyTo(array As Array, index As Integer)
        DirectCast(items, ICollection).CopyTo(array, index)
    End Sub
    Public Overrides Function GetEnumerator() As IEnumerator
        Return items.GetEnumerator()
    End Function
    Protected Overrides Function GetParameter(index As Integer) As DbParameter
        Return items(index)
    End Function
    Protected Overrides Function GetParameter(parameterName As String) As DbParameter
        Return items(IndexOf(parameterName))
    End Function
    Public Overrides Function IndexOf(value As Object) As Integer
        Return items.IndexOf(TryCast(value, SqlServerParameter))
    End Function
    Public Overrides Function IndexOf(parameterName As String) As Integer
        ' Names match ignoring case and a leading @, so "id" finds "@ID"; SqlParameterCollection
        ' ignores case but not the @.
        Return items.FindIndex(Function(p) VarKey(p.ParameterName) = VarKey(parameterName))
    End Function
    Public Overrides Sub Insert(index As Integer, value As Object)
        items.Insert(index, DirectCast(value, SqlServerParameter))
    End Sub
    Public Overrides Sub Remove(value As Object)
        items.Remove(TryCast(value, SqlServerParameter))
    End Sub
    Public Overrides Sub RemoveAt(index As Integer)
        items.RemoveAt(index)
    End Sub
    Public Overrides Sub RemoveAt(parameterName As String)
        items.RemoveAt(IndexOf(parameterName))
    End Sub
    Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
        items(index) = DirectCast(value, SqlServerParameter)
    End Sub
    Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
        items(IndexOf(parameterName)) = DirectCast(value, SqlServerParameter)
    End Sub
End Class

Public Class SqlServerDataAdapter
    Inherits DbDataAdapter
End Class
