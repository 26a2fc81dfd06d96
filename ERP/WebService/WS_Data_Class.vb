Imports System.Configuration
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.IO.Compression
Imports ERP.Data
Imports ERP.Public

Namespace WebService

    ''' <summary>
    ''' Where the data lives: the ADO.NET provider (an invariant name that DbProviderFactories knows,
    ''' such as System.Data.SqlClient, or a factory's type name), the server, the database, the user
    ''' and the password. Read from the program's config file: the connection string named "WS_Data",
    ''' its providerName and its Data Source, Initial Catalog, User ID and Password.
    ''' </summary>
    Public Class WS_Data_Setting
        Public db_Provider As String
        Public db_ServerName As String
        Public db_Name As String
        Public db_UserName As String
        Public db_Password As String

        Public Sub New()
            Dim CS As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("WS_Data")
            If CS Is Nothing Then Exit Sub
            db_Provider = CS.ProviderName
            Dim B As New DbConnectionStringBuilder With {.ConnectionString = CS.ConnectionString}
            db_ServerName = Setting(B, "Data Source", "Server")
            db_Name = Setting(B, "Initial Catalog", "Database")
            db_UserName = Setting(B, "User ID", "UID")
            db_Password = Setting(B, "Password", "PWD")
        End Sub

        ''' <summary>Writes these settings back to the config file's "WS_Data" connection string, when it has one.</summary>
        Public Sub Save()
            Dim Cfg As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
            Dim CS As ConnectionStringSettings = Cfg.ConnectionStrings.ConnectionStrings("WS_Data")
            If CS Is Nothing Then Exit Sub
            Dim B As New DbConnectionStringBuilder With {.ConnectionString = CS.ConnectionString}
            B("Data Source") = db_ServerName
            B("Initial Catalog") = db_Name
            B("User ID") = db_UserName
            B("Password") = db_Password
            CS.ConnectionString = B.ConnectionString
            Cfg.Save()
            ConfigurationManager.RefreshSection("connectionStrings")
        End Sub

        Private Shared Function Setting(ByVal B As DbConnectionStringBuilder, ByVal ParamArray Keys() As String) As String
            Dim V As Object = Nothing
            For Each K As String In Keys
                If B.TryGetValue(K, V) Then Return CStr(V)
            Next
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The program's only way to its database (SQL Server), through ADO.NET's provider model: every
    ''' call opens a connection from the provider that E_Data names, sends its T-SQL and closes it.
    ''' A call that fails returns False (Nothing, 0); the program shows its own message.
    ''' </summary>
    Public Class WS_Data_Class

        Public E_Data As New WS_Data_Setting
        ''' <summary>The data service whose WS_Check_First ran last: the connection dialogs edit its E_Data.</summary>
        Friend Shared Last_Checked As WS_Data_Class

#Region "Connection"

        Private Function Factory() As DbProviderFactory
            Try
                Return DbProviderFactories.GetFactory(E_Data.db_Provider)
            Catch ex As ArgumentException
                Dim T As Type = Type.GetType(E_Data.db_Provider, True)
                Return CType(T.GetField("Instance").GetValue(Nothing), DbProviderFactory)
            End Try
        End Function

        ''' <summary>An open connection to E_Data's database, or to the one named.</summary>
        Private Function Connect(Optional ByVal Database As String = Nothing) As DbConnection
            Dim F As DbProviderFactory = Factory()
            Dim B As DbConnectionStringBuilder = F.CreateConnectionStringBuilder()
            B("Data Source") = E_Data.db_ServerName
            B("Initial Catalog") = If(Database, E_Data.db_Name)
            If String.IsNullOrEmpty(E_Data.db_UserName) Then
                B("Integrated Security") = True
            Else
                B("User ID") = E_Data.db_UserName
                B("Password") = If(E_Data.db_Password, "")
            End If
            Dim Cn As DbConnection = F.CreateConnection()
            Cn.ConnectionString = B.ConnectionString
            Try
                Cn.Open()
            Catch
                Cn.Dispose()
                Throw
            End Try
            Return Cn
        End Function

        Private Shared Function Command(ByVal Cn As DbConnection, ByVal SQL As String, ByVal xPA As Data_ParametrCollection, Optional ByVal Tx As DbTransaction = Nothing) As DbCommand
            Dim Cmd As DbCommand = Cn.CreateCommand()
            Cmd.CommandText = SQL
            Cmd.Transaction = Tx
            If xPA IsNot Nothing Then xPA.Fill_Command(Cmd)
            Return Cmd
        End Function

        ''' <summary>Runs SQL and returns its first result set (an empty table when it has none).</summary>
        Private Function Query(ByVal SQL As String, ByVal xPA As Data_ParametrCollection) As DataTable
            Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, SQL, xPA)
                Dim DT As New DataTable
                Using R As DbDataReader = Cmd.ExecuteReader()
                    DT.Load(R)
                End Using
                Return DT
            End Using
        End Function

        ''' <summary>The first column of the first row; DBNull and no row give Nothing.</summary>
        Private Function Scalar(ByVal SQL As String, ByVal xPA As Data_ParametrCollection) As Object
            Dim DT As DataTable = Query(SQL, xPA)
            If DT.Rows.Count = 0 OrElse DT.Columns.Count = 0 Then Return Nothing
            Return PM_Null_Load(DT.Rows(0)(0))
        End Function

        ''' <summary>
        ''' 0 when the database opens; -1 without settings (or provider), -2 when the server cannot be
        ''' reached, -3 when the login fails, -4 when the server has no such database. MyVersion gets
        ''' the server's version.
        ''' </summary>
        Public Function WS_Check_First(ByVal Z_DataName As String, ByRef MyVersion As String) As Integer
            Last_Checked = Me
            If String.IsNullOrEmpty(E_Data.db_Provider) OrElse String.IsNullOrEmpty(E_Data.db_ServerName) OrElse String.IsNullOrEmpty(E_Data.db_Name) Then Return -1
            Try
                Using Cn As DbConnection = Connect()
                    MyVersion = Cn.ServerVersion
                End Using
                Return 0
            Catch ex As SqlException
                Select Case ex.Number
                    Case 4060 : Return -4
                    Case 18456, 18452 : Return -3
                    Case Else : Return -2
                End Select
            Catch ex As DbException
                Return -2
            Catch ex As Exception
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Attaches the database file at Path under NameDB, or restores it there when Path is a
        ''' backup (.bak, or the .zip that WS_BackUp_Data makes), and makes it E_Data's database.
        ''' </summary>
        Public Function WS_AttachDatabase(ByVal Path As String, ByVal NameDB As String) As Boolean
            Dim Bak As String = Nothing
            Try
                If Path.EndsWith(".zip", StringComparison.OrdinalIgnoreCase) Then
                    Bak = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".bak")
                    Using Zip As ZipArchive = ZipFile.OpenRead(Path)
                        Zip.Entries(0).ExtractToFile(Bak)
                    End Using
                    Path = Bak
                End If
                Dim SQL As String = "CREATE DATABASE [" & NameDB.Replace("]", "]]") & "] ON (FILENAME = N'" & Path.Replace("'", "''") & "') FOR ATTACH"
                If Path.EndsWith(".bak", StringComparison.OrdinalIgnoreCase) Then SQL = "RESTORE DATABASE [" & NameDB.Replace("]", "]]") & "] FROM DISK = N'" & Path.Replace("'", "''") & "'"
                Using Cn As DbConnection = Connect("master"), Cmd As DbCommand = Command(Cn, SQL, Nothing)
                    Cmd.ExecuteNonQuery()
                End Using
                E_Data.db_Name = NameDB
                Return True
            Catch ex As Exception When TypeOf ex Is DbException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is InvalidDataException
                Return False
            Finally
                If Bak IsNot Nothing AndAlso File.Exists(Bak) Then File.Delete(Bak)
            End Try
        End Function

        ''' <summary>Backs db_Name up (BACKUP DATABASE) and packs the backup into the zip file File_Zip.</summary>
        Public Function WS_BackUp_Data(ByVal db_Name As String, ByVal File_Zip As String) As Boolean
            If String.IsNullOrEmpty(db_Name) OrElse String.IsNullOrEmpty(File_Zip) Then Return False
            Dim Bak As String = Path.Combine(Path.GetTempPath(), db_Name & ".bak")
            Try
                Using Cn As DbConnection = Connect("master"),
                      Cmd As DbCommand = Command(Cn, "BACKUP DATABASE [" & db_Name.Replace("]", "]]") & "] TO DISK = N'" & Bak.Replace("'", "''") & "' WITH INIT", Nothing)
                    Cmd.ExecuteNonQuery()
                End Using
                If File.Exists(File_Zip) Then File.Delete(File_Zip)
                Using Zip As ZipArchive = ZipFile.Open(File_Zip, ZipArchiveMode.Create)
                    Zip.CreateEntryFromFile(Bak, db_Name & ".bak")
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is DbException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            Finally
                If File.Exists(Bak) Then File.Delete(Bak)
            End Try
        End Function

        ''' <summary>The server's date and time.</summary>
        Public Function WS_Data_GetDateTime() As Date
            Return Convert.ToDateTime(Scalar("SELECT GETDATE()", Nothing), CultureInfo.InvariantCulture)
        End Function

#End Region

#Region "Models"

        ''' <summary>
        ''' Loads one row into the model: by key, by Optional_SQL (a " Where ..." clause), or with
        ''' neither the table's first row. No row leaves every value Nothing and still returns True.
        ''' </summary>
        Public Function WS_Data_Table_Open_Class(ByVal xCls As EMVC, ByVal Code_Data As Double, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As Boolean
            Try
                Dim DT As DataTable = Query(xCls.SQL_Get(Code_Data, xPA, Optional_SQL), xPA)
                xCls.Load_Row(If(DT.Rows.Count = 0, Nothing, DT.Rows(0)))
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>Every row of the model's table, its columns named by DB_Name.</summary>
        Public Function WS_Data_Table_Open_Class(ByVal xCls As EMVC, ByRef Data_Table As DataTable, ByVal Code_Data As Double) As Boolean
            Dim xPA As Data_ParametrCollection = Nothing
            Dim SQL As String = xCls.SQL_Select_All()
            If Code_Data <> 0 Then
                xCls.Add_Code_Param(xPA, Code_Data)
                SQL &= " WHERE " & xCls.Z_Name_PK & " = " & EMVC.Code_Param
            End If
            Return Fill(Data_Table, SQL, xPA)
        End Function

        Private Function Fill(ByRef Data_Table As DataTable, ByVal SQL As String, ByVal xPA As Data_ParametrCollection) As Boolean
            Try
                Data_Table = Query(SQL, xPA)
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>
        ''' INSERT (Code_Data = 0) or UPDATE of the model's assigned columns. ID_IDENTITY gets the
        ''' row's key; a failure hands back the server's SqlException in e.
        ''' </summary>
        Public Function WS_Data_Table_Save_Class(ByVal xCls As EMVC, ByVal Code_Data As Double, ByVal xPA As Data_ParametrCollection, ByRef ID_IDENTITY As Double, ByRef e As SqlException) As Boolean
            Dim SQL As String = xCls.SQL_Save(Code_Data, xPA)
            If SQL Is Nothing Then
                ID_IDENTITY = Code_Data
                Return True
            End If
            Try
                Dim ID As Object = Scalar(SQL, xPA)
                ID_IDENTITY = If(ID Is Nothing, 0, Convert.ToDouble(ID, CultureInfo.InvariantCulture))
                Return True
            Catch ex As SqlException
                e = ex
                Return False
            End Try
        End Function

        ''' <summary>The grid's rows (EMVC.SQL_List); Optional_SQL is an " AND ..." filter.</summary>
        Public Function WS_Data_Table_List_Class(ByRef xCls As EMVC, ByRef Data_Table As DataTable, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing,
                                                 Optional ByVal SQL_Order As String = Nothing, Optional ByVal SQL_Top_Select As String = Nothing, Optional ByVal Optional_Objects As List(Of String) = Nothing,
                                                 Optional ByVal IS_Multi_Select As Boolean = False) As Boolean
            Return Fill(Data_Table, xCls.SQL_List(Optional_SQL, SQL_Order, SQL_Top_Select, Optional_Objects, IS_Multi_Select), xPA)
        End Function

        ''' <summary>The grid's rows whose caption contains Find_Name.</summary>
        Public Function WS_Data_List_Name(ByVal xCls As EMVC, ByVal Find_Name As String, ByRef Data_Table As DataTable) As Boolean
            Dim xPA As New Data_ParametrCollection
            xPA.Add("@Z_Find_Name", SqlDbType.NVarChar, "%" & Find_Name & "%")
            Return Fill(Data_Table, xCls.SQL_List(" AND (" & xCls.Z_Name_Caption & ") LIKE @Z_Find_Name"), xPA)
        End Function

        Public Function WS_Data_Delete(ByVal xCls As EMVC, ByVal Code_Data As Double, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As Boolean
            Return Execute(xCls.SQL_Delete(Code_Data, xPA, Optional_SQL), xPA)
        End Function

        ''' <summary>The caption of the row with this key, or of the row Optional_SQL (" Where ...") picks; Nothing for none.</summary>
        Public Function WS_Data_Name_Find(ByVal xCls As EMVC, ByVal Code_Data As Double, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As String
            Dim SQL As String = "SELECT TOP 1 " & xCls.Z_Name_Caption & " FROM " & xCls.Z_Name_Table & " "
            If String.IsNullOrWhiteSpace(Optional_SQL) Then
                xCls.Add_Code_Param(xPA, Code_Data)
                SQL &= "WHERE " & xCls.Z_Name_PK & " = " & EMVC.Code_Param
            Else
                SQL &= Optional_SQL
            End If
            Return Text_Of(SQL, xPA)
        End Function

        ''' <summary>Return_Data's column (the caption when Nothing) of the row whose X_Find_Data column equals X_Data.</summary>
        Public Function WS_Data_Find_Data(ByVal xCls As EMVC, ByVal X_Data As Object, ByVal X_Find_Data As EMVC.V_Object, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String, ByVal Return_Data As EMVC.V_Object) As String
            If xPA Is Nothing Then xPA = New Data_ParametrCollection
            xPA.Add("@Z_Find_Data", X_Find_Data.Type, X_Data)
            Dim SQL As String = "SELECT TOP 1 " & If(Return_Data Is Nothing, xCls.Z_Name_Caption, Return_Data.DB_Name) & " FROM " & xCls.Z_Name_Table &
                " WHERE " & X_Find_Data.DB_Name & " = @Z_Find_Data" & Optional_SQL
            Return Text_Of(SQL, xPA)
        End Function

        Private Function Text_Of(ByVal SQL As String, ByVal xPA As Data_ParametrCollection) As String
            Try
                Dim V As Object = Scalar(SQL, xPA)
                Return If(V Is Nothing, Nothing, Convert.ToString(V, CultureInfo.InvariantCulture))
            Catch ex As DbException
                Return Nothing
            End Try
        End Function

        ''' <summary>The key of the row whose caption is Name_Data; 0 for none.</summary>
        Public Function WS_Data_Code_Find(ByVal xCls As EMVC, ByRef Name_Data As String, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As Double
            If xPA Is Nothing Then xPA = New Data_ParametrCollection
            xPA.Add("@Z_Find_Name", SqlDbType.NVarChar, Name_Data)
            Return Val(Text_Of("SELECT TOP 1 " & xCls.Z_Name_PK & " FROM " & xCls.Z_Name_Table & " WHERE (" & xCls.Z_Name_Caption & ") = @Z_Find_Name" & Optional_SQL, xPA))
        End Function

        ''' <summary>The next free key: the largest key + 1 (1 for an empty table).</summary>
        Public Function WS_Data_Max(ByVal xCls As EMVC) As Double
            Return Val(Text_Of("SELECT ISNULL(MAX(" & xCls.Z_Name_PK & "), 0) + 1 FROM " & xCls.Z_Name_Table, Nothing))
        End Function

#End Region

#Region "Staging (Z_Name_TMP)"

        Private Shared Function TMP_Of(ByVal xCls As EMVC) As String
            Return If(String.IsNullOrEmpty(xCls.Z_Name_TMP), xCls.Z_Name_Table, xCls.Z_Name_TMP)
        End Function

        ''' <summary>The stored columns of a model, less an identity key.</summary>
        Private Shared Function Copy_Columns(ByVal xCls As EMVC) As List(Of String)
            Return xCls.Get_V_Objects().Where(Function(V) Not V.IS_Computed AndAlso Not (xCls.IS_Identity AndAlso String.Equals(V.DB_Name, xCls.Z_Name_PK, StringComparison.OrdinalIgnoreCase))).
                Select(Function(V) V.DB_Name).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
        End Function

        ''' <summary>Copies the rows of Z_Name_Table that Optional_SQL (" Where ...") picks into Z_Name_TMP, with Column_Name set to GUID_Value.</summary>
        Public Function WS_Data_TMP_Insert(ByVal xCls As EMVC, ByVal Column_Name As String, ByVal GUID_Value As Object, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As Boolean
            If xPA Is Nothing Then xPA = New Data_ParametrCollection
            Dim Col As EMVC.V_Object = xCls.Get_V_Objects().Find(Function(V) String.Equals(V.DB_Name, Column_Name, StringComparison.OrdinalIgnoreCase))
            xPA.Add("@Z_GUID", If(Col Is Nothing, SqlDbType.Decimal, Col.Type), GUID_Value)
            Dim Cols As List(Of String) = Copy_Columns(xCls).Where(Function(C) Not String.Equals(C, Column_Name, StringComparison.OrdinalIgnoreCase)).ToList()
            Return Execute("INSERT INTO " & TMP_Of(xCls) & " (" & String.Join(", ", Cols) & ", " & Column_Name & ") SELECT " & String.Join(", ", Cols) &
                           ", @Z_GUID FROM " & xCls.Z_Name_Table & " " & Optional_SQL, xPA)
        End Function

        Public Function WS_Data_TMP_Delete(ByVal xCls As EMVC, ByVal Value As Object, ByVal Column_Name As String, ByVal Type_Column As SqlDbType, ByVal Optional_SQL As String) As Boolean
            Dim xPA As New Data_ParametrCollection
            xPA.Add("@Z_Value", Type_Column, Value)
            Return Execute("DELETE FROM " & TMP_Of(xCls) & " WHERE " & Column_Name & " = @Z_Value" & Optional_SQL, xPA)
        End Function

        ''' <summary>Sets Column_Name to @Column_Name in the staged rows that Optional_SQL (" Where ...") picks.</summary>
        Public Function WS_Data_TMP_Update(ByVal xCls As EMVC, ByVal Column_Name As String, ByVal Optional_SQL As String, ByVal xPA As Data_ParametrCollection) As Boolean
            Return Execute("UPDATE " & TMP_Of(xCls) & " SET " & Column_Name & " = @" & Column_Name & " " & Optional_SQL, xPA)
        End Function

        ''' <summary>Sets Column_Name to the SQL expression Column_Value in the staged rows that Optional_SQL picks.</summary>
        Public Function WS_Data_TMP_Update(ByVal xCls As EMVC, ByVal Column_Name As String, ByVal Column_Value As String, ByVal Optional_SQL As String, ByVal xPA As Data_ParametrCollection) As Boolean
            Return Execute("UPDATE " & TMP_Of(xCls) & " SET " & Column_Name & " = (" & Column_Value & ") " & Optional_SQL, xPA)
        End Function

        ''' <summary>
        ''' Replaces the real rows of the master @Name_Master_PK (in xPA) with its staged rows (alias
        ''' F2, filtered further by Optional_SQL " AND F2...."), in one transaction.
        ''' </summary>
        Public Function WS_Data_TMP_Save(ByVal xCls_TMP As EMVC, ByVal xCls As EMVC, ByVal Code_Data As Double, ByVal Name_Master_PK As String, ByVal xPA As Data_ParametrCollection, ByVal Optional_SQL As String) As Boolean
            Dim Cols As List(Of String) = Copy_Columns(xCls)
            Dim Key As String = "@" & Name_Master_PK
            If xPA Is Nothing OrElse xPA(Key) Is Nothing Then
                If xPA Is Nothing Then xPA = New Data_ParametrCollection
                xPA.Add(Key, SqlDbType.BigInt, Code_Data)
            End If
            Try
                Using Cn As DbConnection = Connect(), Tx As DbTransaction = Cn.BeginTransaction()
                    Using Cmd As DbCommand = Command(Cn, "DELETE FROM " & xCls.Z_Name_Table & " WHERE " & Name_Master_PK & " = " & Key, xPA, Tx)
                        Cmd.ExecuteNonQuery()
                    End Using
                    Using Cmd As DbCommand = Command(Cn, "INSERT INTO " & xCls.Z_Name_Table & " (" & String.Join(", ", Cols) & ") SELECT " &
                                                    String.Join(", ", Cols.Select(Function(C) "F2." & C)) & " FROM " & TMP_Of(xCls_TMP) & " F2 WHERE F2." & Name_Master_PK & " = " & Key & Optional_SQL, xPA, Tx)
                        Cmd.ExecuteNonQuery()
                    End Using
                    Tx.Commit()
                End Using
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Makes TableName anew from the DataTable (its columns under their names, typed from their
        ''' .NET types, text otherwise) and copies its rows in. Error_Back gets the error's text.
        ''' </summary>
        Public Function WS_Data_Table_To_SQL(ByVal Form_Name As String, ByVal TableName As String, ByRef MyTable As DataTable, ByRef Error_Back As String) As Boolean
            Dim Name As String = "[" & TableName.Replace("]", "]]") & "]"
            Dim Cols As New List(Of String)
            Dim Defs As New List(Of String)
            For Each C As DataColumn In MyTable.Columns
                Cols.Add("[" & C.ColumnName.Replace("]", "]]") & "]")
                Defs.Add(Cols.Last() & " " & Column_Type(C.DataType) & " NULL")
            Next
            Try
                Using Cn As DbConnection = Connect(), Tx As DbTransaction = Cn.BeginTransaction()
                    For Each SQL As String In {"DROP TABLE IF EXISTS " & Name, "CREATE TABLE " & Name & " (" & String.Join(", ", Defs) & ")"}
                        Using Cmd As DbCommand = Command(Cn, SQL, Nothing, Tx)
                            Cmd.ExecuteNonQuery()
                        End Using
                    Next
                    Using Cmd As DbCommand = Command(Cn, "INSERT INTO " & Name & " (" & String.Join(", ", Cols) & ") VALUES (" &
                                                    String.Join(", ", Enumerable.Range(0, Cols.Count).Select(Function(I) "@P" & I)) & ")", Nothing, Tx)
                        For Each Row As DataRow In MyTable.Rows
                            Cmd.Parameters.Clear()
                            For I As Integer = 0 To Cols.Count - 1
                                Dim P As DbParameter = Cmd.CreateParameter()
                                P.ParameterName = "@P" & I
                                P.Value = Row(I)
                                Cmd.Parameters.Add(P)
                            Next
                            Cmd.ExecuteNonQuery()
                        Next
                    End Using
                    Tx.Commit()
                End Using
                Return True
            Catch ex As DbException
                Error_Back = ex.Message
                Return False
            End Try
        End Function

        Private Shared Function Column_Type(ByVal T As Type) As String
            If T Is GetType(Long) OrElse T Is GetType(Integer) OrElse T Is GetType(Short) OrElse T Is GetType(Byte) Then Return "BIGINT"
            If T Is GetType(Double) OrElse T Is GetType(Single) OrElse T Is GetType(Decimal) Then Return "FLOAT"
            If T Is GetType(Boolean) Then Return "BIT"
            If T Is GetType(Date) Then Return "DATETIME"
            If T Is GetType(Byte()) Then Return "VARBINARY(MAX)"
            Return "NVARCHAR(MAX)"
        End Function

#End Region

#Region "SQL and procedures"

        Private Function Execute(ByVal SQL As String, ByVal xPA As Data_ParametrCollection) As Boolean
            Try
                Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, SQL, xPA)
                    Cmd.ExecuteNonQuery()
                End Using
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Runs a T-SQL batch (or the stored procedure of that name). When the batch returns a value
        ''' (its first result), ID_IDENTITY gets it.
        ''' </summary>
        Public Function WS_Data_Data_PR(ByVal SQL As String, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByRef ID_IDENTITY As Double = 0) As Boolean
            Try
                Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, SQL, xPA)
                    If System.Text.RegularExpressions.Regex.IsMatch(SQL.Trim(), "^[\w.\[\]]+$") Then Cmd.CommandType = CommandType.StoredProcedure
                    Dim ID As Object = PM_Null_Load(Cmd.ExecuteScalar())
                    If ID IsNot Nothing AndAlso IsNumeric(ID) Then ID_IDENTITY = Convert.ToDouble(ID, CultureInfo.InvariantCulture)
                End Using
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>Runs a query (or batch) into Data_Table; ErrorObject gets the error.</summary>
        Public Function WS_Data_Data_PR(ByVal Form_Name As String, ByRef Data_Table As DataTable, ByVal QueryString As String, ByVal Params As Data_ParametrCollection, ByRef ErrorObject As Exception) As Boolean
            Try
                Data_Table = Query(QueryString, Params)
                Return True
            Catch ex As DbException
                ErrorObject = ex
                Return False
            End Try
        End Function

        ''' <summary>Runs the stored procedure Name_PR into DBS.</summary>
        Public Function WS_Data_Data_PR(ByVal Form_Name As String, ByVal Name_PR As String, ByRef DBS As DataSet, ByVal xPA As Data_ParametrCollection) As Boolean
            Try
                Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, Name_PR, xPA)
                    Cmd.CommandType = CommandType.StoredProcedure
                    If DBS Is Nothing Then DBS = New DataSet
                    Using R As DbDataReader = Cmd.ExecuteReader()
                        DBS.Load(R, LoadOption.OverwriteChanges, Name_PR)
                    End Using
                End Using
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        Public Function WS_Data_Table_List_SQL(ByVal Name_Caption As String, ByRef Data_Table As DataTable, ByVal SQL_Command As String, ByVal xPA As Data_ParametrCollection) As Boolean
            Return Fill(Data_Table, SQL_Command, xPA)
        End Function

        ''' <summary>Fills Rpt_Dataset with the query's result as the table Z_Caption.</summary>
        Public Function WS_SQL_Fill_Adaptor(ByVal Form_Name As String, ByRef Rpt_Dataset As DataSet, ByVal QueryString As String, ByVal Z_Caption As String) As Boolean
            Dim DT As DataTable = Nothing
            If Not Fill(DT, QueryString, Nothing) Then Return False
            If Rpt_Dataset Is Nothing Then Rpt_Dataset = New DataSet
            DT.TableName = Z_Caption
            Rpt_Dataset.Tables.Add(DT)
            Return True
        End Function

        ''' <summary>
        ''' The first row of a query: column 0 is returned, the other columns go to Results in order;
        ''' NULL and no row give Nothing.
        ''' </summary>
        Public Function WS_Data_Find_Data_PR(ByVal SQL As String, ByVal xPA As Data_ParametrCollection, Optional ByRef Results As List(Of Object) = Nothing) As Object
            Try
                Dim DT As DataTable = Query(SQL, xPA)
                If DT.Rows.Count = 0 OrElse DT.Columns.Count = 0 Then Return Nothing
                If Results IsNot Nothing Then
                    For I As Integer = 1 To DT.Columns.Count - 1
                        Results.Add(PM_Null_Load(DT.Rows(0)(I)))
                    Next
                End If
                Return PM_Null_Load(DT.Rows(0)(0))
            Catch ex As DbException
                Return Nothing
            End Try
        End Function

        ''' <summary>Loads the model through the procedure SP_Name with its key parameter @(PK) = Code.</summary>
        Public Function WS_Data_Load_SP(ByVal xCls As EMVC, ByVal SP_Name As String, ByVal Code As Long) As Boolean
            Try
                Dim xPA As New Data_ParametrCollection
                xCls.Get_PK().Set_Param(xPA, Code)
                Dim DT As DataTable
                Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, SP_Name, xPA)
                    Cmd.CommandType = CommandType.StoredProcedure
                    DT = New DataTable
                    Using R As DbDataReader = Cmd.ExecuteReader()
                        DT.Load(R)
                    End Using
                End Using
                If DT.Rows.Count = 0 Then Return False
                xCls.Load_Row(DT.Rows(0))
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

        ''' <summary>Saves the model through the procedure SP_Name, its assigned columns as parameters; x_ID gets the key it returns.</summary>
        Public Function WS_Data_Save_SP(ByVal xCls As EMVC, ByVal Code As Long, ByVal SP_Name As String, ByRef x_ID As Double) As Boolean
            Try
                Dim xPA As New Data_ParametrCollection
                For Each V As EMVC.V_Object In xCls.Get_V_Objects().Where(Function(X) Not X.IS_Computed AndAlso X.IS_Set)
                    V.Set_Param(xPA, V.Value)
                Next
                xCls.Get_PK().Set_Param(xPA, Code)
                Using Cn As DbConnection = Connect(), Cmd As DbCommand = Command(Cn, SP_Name, xPA)
                    Cmd.CommandType = CommandType.StoredProcedure
                    x_ID = Convert.ToDouble(PM_Null_Load(Cmd.ExecuteScalar()), CultureInfo.InvariantCulture)
                End Using
                Return True
            Catch ex As DbException
                Return False
            End Try
        End Function

#End Region

    End Class

End Namespace
