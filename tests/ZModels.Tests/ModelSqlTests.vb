Imports System.Text.RegularExpressions
Imports ERP.Data
Imports TaxBox.Z_Models

''' <summary>The SQL that the models and EMVC build for the data layer, and the model helpers the program calls.</summary>
Public Class ModelSqlTests

    ''' <summary>
    ''' Returns the alias in each "AS [...]" in order, which for these models is the column caption.
    ''' The match is lazy so adjacent brackets stay apart.
    ''' </summary>
    Private Shared Function Captions(SQL As String) As List(Of String)
        Return Regex.Matches(SQL, "AS \[(.*?)\]").Cast(Of Match)().Select(Function(M) M.Groups(1).Value).ToList()
    End Function

    <Fact>
    Public Sub Get_by_key_or_where_reads_back_nulls_as_Nothing()
        Dim P As New P_Product
        Dim xPA As Data_ParametrCollection = Nothing
        ' xPA comes back filled with the key parameter Z_Code_Data. Lookup columns appear as
        ' sub-selects aliased by the looked-up column's name.
        Dim SQL As String = P.SQL_Get(5, xPA)
        Assert.StartsWith("SELECT TOP 1 Code_Product, ProductTypeId,", SQL)
        Assert.EndsWith(" FROM P_Product WHERE Code_Product = @Z_Code_Data", SQL)
        Assert.Contains("Code_P_Category, ((Select Name_P_Category From P_Category F2 Where P_Product.Code_P_Category= F2.Code_P_Category)) AS [Name_P_Category]", SQL)
        Assert.Equal(5.0, CDbl(xPA("Z_Code_Data").Value))

        ' The login's get: a Where clause and no key.
        Dim U As New S_User_Setting
        ' With key 0, the Where text given stands in for the key clause, and each DB_Name_Param
        ' adds its prefix, column and parameter.
        Dim xWhere As String = U.Status.DB_Name_Param(" Where ", " = ") & U.User_Name.DB_Name_Param(" AND ", " = ")
        Assert.EndsWith(" FROM S_User_Setting Where Status = @Status AND User_Name = @User_Name", U.SQL_Get(0, Nothing, xWhere))

        Dim T As New DataTable
        T.Columns.Add("Code_Product", GetType(Long)) : T.Columns.Add("Gtin") : T.Columns.Add("Name_P_Category")
        T.Rows.Add(7L, DBNull.Value, "Tools")
        ' Load_Row matches columns by name. DBNull reads back as Nothing, and Value_NotNull turns
        ' that into "".
        P.Load_Row(T.Rows(0))
        Assert.Equal(7L, P.Code_Product.Value)
        Assert.Null(P.Gtin.Value)
        Assert.Equal("", P.Gtin.Value_NotNull)
        Assert.Equal("Tools", P.Name_P_Category.Value)
    End Sub

    <Fact>
    Public Sub List_puts_the_key_first_and_the_shown_columns_in_order_named_by_caption()
        Dim F As New W_Faktor
        ' The extra condition follows the fixed "Code_W_Faktor > 0", then the order text. The
        ' third argument goes after SELECT.
        Dim SQL As String = F.SQL_List(" AND Code_Store = 1", " Order By Code_W_Faktor ASC", "TOP 100")
        Dim Cols As List(Of String) = Captions(SQL)
        Assert.Equal(11, Cols.Count)
        Assert.Equal(F.Code_W_Faktor.Caption, Cols(0))
        ' Form_List colours the invoice rows by the status text in column 9.
        Assert.Equal(F.Send_StatusView.Caption, Cols(9))
        Assert.StartsWith("SELECT TOP 100 Code_W_Faktor AS [", SQL)
        Assert.EndsWith(" FROM W_Faktor WHERE Code_W_Faktor > 0 AND Code_Store = 1 Order By Code_W_Faktor ASC", SQL)

        ' Multi-select puts a check column first; a hidden column asked for by its upper-cased name joins in place.
        Dim P As New P_Product
        ' The fourth argument lists hidden columns to include. The fifth, True, adds the "..."
        ' check column first. Date_Create lands right after Code_SR.
        Dim PCols As List(Of String) = Captions(P.SQL_List(Nothing, Nothing, Nothing, New List(Of String) From {"DATE_CREATE"}, True))
        Assert.Equal({"...", P.Code_Product.Caption, P.Name_Product.Caption}, PCols.Take(3).ToArray())
        Assert.Equal(PCols.IndexOf(P.Code_SR.Caption) + 1, PCols.IndexOf(P.Date_Create.Caption))

        ' A staging table in Z_Name_Table is the outer table of the computed columns too.
        Dim I As New W_Faktor_Items
        ' With the staging name set, the sub-selects refer to W_Faktor_Items_TMP and not to
        ' Table_TMP's text.
        I.Z_Name_Table = I.Z_Name_TMP
        Dim ISQL As String = I.SQL_List()
        Assert.Contains("Where W_Faktor_Items_TMP.Code_Product= F2.Code_Product", ISQL)
        Assert.DoesNotContain(I.Table_TMP, ISQL)

        ' The destination store's name is looked up by the store table's own key.
        Assert.Contains("Where W_Return.Code_Store_2= F2.Code_Store)", New W_Return().SQL_List())
    End Sub

    <Fact>
    Public Sub Search_uses_LIKE_for_text_and_equality_for_numbers()
        Dim P As New P_Product
        Dim Z_Type As SqlDbType
        ' Z_Type is set by Find_SQL: a text type with LIKE for names, BigInt with equality for
        ' codes.
        Assert.Equal(" AND Name_Product LIKE @STID", P.Find_SQL(P.Name_Product.Caption, Z_Type))
        Assert.True(Z_Type = SqlDbType.NVarChar OrElse Z_Type = SqlDbType.VarChar)
        Assert.Equal(" AND Code_Product = @STID", P.Find_SQL(P.Code_Product.Caption, Z_Type))
        Assert.Equal(SqlDbType.BigInt, Z_Type)
    End Sub

    <Fact>
    Public Sub Save_writes_only_assigned_columns_and_returns_the_key()
        Dim C As New S_City
        C.Name_S_City.Value = "Tabriz"
        C.Code_S_Country.Value = Nothing
        Dim xPA As Data_ParametrCollection = Nothing
        ' Only the two assigned columns are written, including one set to Nothing, which goes as a
        ' null parameter. A parameter is found with or without "@". A new row returns
        ' SCOPE_IDENTITY.
        Assert.Equal("INSERT INTO S_City (Name_S_City, Code_S_Country) VALUES (@Name_S_City, @Code_S_Country); SELECT SCOPE_IDENTITY()", C.SQL_Save(0, xPA))
        Assert.Equal("Tabriz", xPA("Name_S_City").Value)
        Assert.Null(xPA("@Code_S_Country").Value)
        Assert.Equal(2, xPA.Count)

        xPA = Nothing
        ' A non-zero key turns the save into an UPDATE on that key, which returns the key itself.
        Assert.Equal("UPDATE S_City SET Name_S_City = @Name_S_City, Code_S_Country = @Code_S_Country WHERE Code_S_City = @Z_Code_Data; SELECT @Z_Code_Data", C.SQL_Save(4, xPA))
        Assert.Equal(4.0, CDbl(xPA("Z_Code_Data").Value))

        ' A key the user gives (no identity) is written, and the trailing space of a DB name is not.
        Dim P As New P_Product
        ' Code_Product is given, so the insert returns @Code_Product instead of SCOPE_IDENTITY.
        ' The looked-up Name_P_Category is left out although it was assigned.
        P.Code_Product.Value = 12
        P.Code_P_Category.Value = 3
        P.Name_P_Category.Value = "computed, never written"
        Assert.Equal("INSERT INTO P_Product (Code_Product, Code_P_Category) VALUES (@Code_Product, @Code_P_Category); SELECT @Code_Product", P.SQL_Save(0, Nothing))
    End Sub

    <Fact>
    Public Sub Invoice_helpers_build_the_status_and_serial_statements()
        Dim F As New W_Faktor
        ' ISNULL makes the next serial 1 on an empty table. The reject statement doubles the quote
        ' in S'1 and sets status 4. Ebtal writes 5.
        Assert.Equal("Select ISNULL(MAX(SN_Factor),0) + 1 From W_Faktor", F.SQL_MAX_SN())
        Assert.Equal("UPDATE W_Faktor SET Send_Status = 5 WHERE Code_W_Faktor = 42", F.SQL_Update_Status(42, MVC_Classes.Status_Type.Ebtal))
        Assert.Equal("UPDATE W_Faktor SET Send_Status = 4,Reject_Serial='S''1',Reject_Peygiry='P9' WHERE Code_W_Faktor = 42", F.SQL_Reject(42, "P9", "S'1"))
        Assert.Equal("UPDATE W_Revoke SET Send_Status = 2 WHERE Code_W_Revoke = 7", New W_Revoke().SQL_Update_Status(7, 2))
    End Sub

    <Fact>
    Public Sub Load_Class_gives_one_model_per_table_and_Nothing_for_the_rest()
        Assert.Null(Mdl_Public.Load_Class(0))
        Assert.Null(Mdl_Public.Load_Class(MVC_Classes.Table_Type._SMA_SUM))
        Assert.Null(Mdl_Public.Load_Class(999))
        Assert.IsType(Of S_Store)(Mdl_Public.Load_Class(MVC_Classes.Table_Type.TAB_Unit))
        Assert.Equal("V_Sarrsid_Faktor", Mdl_Public.Load_Class(MVC_Classes.Table_Type.V_Sarrsid_TiN).Z_Name_Table)
        Assert.Equal("V_Sarrsid_Khadamat", Mdl_Public.Load_Class(MVC_Classes.Table_Type.V_Sarrsid_Digital).Z_Name_Table)
        Assert.Equal("V_Sarrsid_KhadamatItems", Mdl_Public.Load_Class(MVC_Classes.Table_Type.V_Sarrsid_Digital_Detail).Z_Name_Table)
        ' Public_Users.Load_Form_Class walks the distinct values; each model carries the number that loads it.
        Dim Values = [Enum].GetValues(GetType(MVC_Classes.Table_Type)).Cast(Of MVC_Classes.Table_Type)().Distinct().ToList()
        ' Distinct drops enum names that share a value. 27 values load a model, and each model's
        ' Z_Type equals the value that loaded it.
        Dim Loaded = Values.Select(Function(V) Tuple.Create(V, Mdl_Public.Load_Class(CStr(V)))).Where(Function(T) T.Item2 IsNot Nothing).ToList()
        Assert.Equal(27, Loaded.Count)
        Assert.All(Loaded, Sub(T) Assert.Equal(T.Item1, T.Item2.Z_Type))
        ' Foreign-key numbers name the tables they point at.
        Assert.Equal("S_Store", Mdl_Public.Load_Class(New W_Faktor().Code_Store.FK_Table).Z_Name_Table)
        ' A foreign key's FK_Table, passed to Load_Class, yields the model of the table it points
        ' at.
        Assert.Equal("P_TaxCategory", Mdl_Public.Load_Class(New P_Product().Code_P_TaxCategory.FK_Table).Z_Name_Table)
    End Sub

End Class
