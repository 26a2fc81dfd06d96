Imports System.Data.SqlClient
Imports ERP.Data
Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>
''' The program's data calls (Public_Data, WS_Data) on a database that the SQL Server stand-in makes
''' from the shipped schema, one new database for each test.
''' </summary>
Public Class DataTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "taxbox-data-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        With WS_Data.E_Data
            .db_Provider = "SqlServer.SqlServerFactory, SqlServer"
            .db_ServerName = Folder
            .db_Name = "TaxBox"
            .db_UserName = "sa"
        End With
        Using Cn As New SqlServer.SqlServerConnection("Data Source=" & Folder)
            Cn.Open()
            Using Cmd = Cn.CreateCommand()
                Cmd.CommandText = "CREATE DATABASE TaxBox"
                Cmd.ExecuteNonQuery()
            End Using
            Cn.ChangeDatabase("TaxBox")
            SqlServer.SqlCmd.RunScript(Cn, Path.Combine(Path.GetDirectoryName(GetType(DataTests).Assembly.Location), "TaxBox_Schema.sql"))
        End Using
    End Sub

    ''' <summary>What the program does at its start: brings the shipped schema up to date.</summary>
    Private Shared Sub Start()
        Assert.True(Data_Check_Version("1.2026.1.45"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Folder, True)
    End Sub

    Private Shared Function New_Product(Code As Long, Name As String) As P_Product
        Dim P As New P_Product
        P.Code_Product.Value = Code
        P.Name_Product.Value = Name
        P.Sku.Value = "2710000" & Code
        P.Price.Value = 1000
        P.Status.Value = 1
        Return P
    End Function

    <Fact>
    Public Sub A_saved_record_reads_back_and_an_update_writes_only_the_assigned_columns()
        Start()
        Dim C As New S_Customer
        C.CustomerName.Value = "علی رضایی"
        C.CustomerType.Value = 0
        C.Code_Store.Value = 1
        C.Status.Value = 1
        Dim ID As Double
        Assert.True(Data_Set(C, 0, Nothing, ID))
        Assert.True(ID > 0)

        Dim U As New S_Customer
        U.Mobile.Value = "09120000000"
        Assert.True(Data_Set(U, ID))

        Dim G As New S_Customer
        Assert.True(Data_Get(G, ID))
        Assert.Equal("علی رضایی", G.CustomerName.Value)
        Assert.Equal("09120000000", G.Mobile.Value)
        Assert.Equal("فروشگاه مرکزی", G.Name_Store.Value)

        ' No row: True, and every value Nothing (the login tests Code_User = Nothing).
        Dim None As New S_Customer
        Assert.True(Data_Get(None, ID + 1))
        Assert.Null(None.Code_Customer.Value)
    End Sub

    <Fact>
    Public Sub A_duplicate_key_fails_with_SQL_Servers_number_2627()
        Start()
        Dim ID As Double, E As SqlException = Nothing
        Assert.True(WS_Data.WS_Data_Table_Save_Class(New_Product(101, "سیب"), 0, Nothing, ID, E))
        Assert.Equal(101.0, ID)
        Assert.False(WS_Data.WS_Data_Table_Save_Class(New_Product(101, "گلابی"), 0, Nothing, ID, E))
        Assert.Equal(2627, E.Number)
    End Sub

    <Fact>
    Public Sub A_list_search_finds_by_the_chosen_column()
        Start()
        For Each P In {New_Product(1, "سیب قرمز"), New_Product(2, "گلابی"), New_Product(3, "سیب زرد")}
            Assert.True(Data_Set(P))
        Next
        Dim Cls As MVC_Classes = New P_Product
        Dim Z_Type As SqlDbType
        Dim Find As String = Cls.Find_SQL(New P_Product().Name_Product.Caption, Z_Type)
        Dim xPA As New Data_ParametrCollection
        xPA.Add("@STID", Z_Type, "%سیب%")
        Dim DT As New DataTable
        Assert.True(Data_List(Cls, DT, Find, xPA, " Order By Code_Product DESC", " TOP 100 ", Nothing, False))
        Assert.Equal({3L, 1L}, DT.Rows.Cast(Of DataRow)().Select(Function(R) CLng(R(0))).ToArray())
        Assert.Equal(New P_Product().Code_Product.Caption, DT.Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub Invoice_items_staged_by_the_form_are_saved_under_the_invoice_and_copied_back_for_editing()
        Start()
        Assert.True(Data_Set(New_Product(101, "سیب")))
        Dim GU_ID As Decimal = 1001000123456789012345678D
        Dim F As New W_Faktor
        F.NEWID_Faktor.Value = GU_ID
        F.SN_Factor.Value = 1
        F.Code_Store.Value = 1
        Dim Code_Faktor As Double
        Assert.True(Data_Set(F, 0, Nothing, Code_Faktor))

        ' The form edits its lines in the staging table, under its GU_ID.
        Dim Items As New W_Faktor_Items
        Items.Z_Name_Table = Items.Z_Name_TMP
        For Each Num In {2D, 3D}
            Dim L As New W_Faktor_Items
            L.Z_Name_Table = L.Z_Name_TMP
            L.NEWID_Faktor.Value = GU_ID
            L.Code_W_Faktor.Value = 0
            L.Code_Product.Value = 101
            L.Num_Factor.Value = Num
            L.Price.Value = 1000
            L.Price_Dis.Value = 0
            L.Tax_Price.Value = Num * 100
            L.SUM_Price.Value = Num * 1100
            Assert.True(Data_Set(L))
        Next
        Dim Results As New List(Of Object)
        Dim S As New Data_ParametrCollection
        Items.NEWID_Faktor.Set_Param(S, GU_ID)
        Assert.Equal(2, CInt(Data_Find_Data_PR(Items.SQL_SUM_Calculate(), S, Results)))
        Assert.Equal(5000D, CDec(Results(0)))   ' SUM_BeforeDis
        Assert.Equal(500D, CDec(Results(3)))    ' SUM_TaxA
        Assert.Equal(5500D, CDec(Results(5)))   ' SUM_End

        ' Saving: the staged lines take the invoice's key and move to the real table.
        Dim P As New Data_ParametrCollection
        Items.NEWID_Faktor.Set_Param(P, GU_ID)
        Items.Code_W_Faktor.Set_Param(P, Code_Faktor)
        Assert.True(Data_TMP_Update(Items, Items.Code_W_Faktor.DB_Name, Items.NEWID_Faktor.DB_Name_Param(" Where ", " = "), P))
        Assert.True(Data_TMP_Save(Items, New W_Faktor_Items, 0, Items.Code_W_Faktor.DB_Name, P, Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")))
        Dim Saved As New DataTable
        Assert.True(WS_Data.WS_Data_Table_List_SQL("", Saved, "SELECT Code_W_Faktor, Num_Factor FROM W_Faktor_Items ORDER BY Num_Factor", Nothing))
        Assert.Equal({Code_Faktor, Code_Faktor}, Saved.Rows.Cast(Of DataRow)().Select(Function(R) CDbl(R(0))).ToArray())

        ' Opening the invoice again: the staging table is cleared for its GU_ID and refilled from
        ' the saved lines; a second save replaces the lines rather than adding to them.
        Dim Open As New W_Faktor_Items
        Assert.True(Data_TMP_Delete(Open, GU_ID, "NEWID_Faktor", Open.NEWID_Faktor.Type))
        Dim O As New Data_ParametrCollection
        Open.Code_W_Faktor.Set_Param(O, Code_Faktor)
        Assert.True(Data_TMP_Insert(Open, "NEWID_Faktor", GU_ID, O, Open.Code_W_Faktor.DB_Name_Param(" Where ", " = ")))
        Assert.True(Data_TMP_Save(Items, New W_Faktor_Items, Code_Faktor, Items.Code_W_Faktor.DB_Name, P, Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")))
        Assert.Equal(2, CInt(Data_Find_Data_PR("SELECT COUNT(*) FROM W_Faktor_Items", Nothing)))
        Assert.Equal(2, CInt(Data_Find_Data_PR("SELECT COUNT(*) FROM W_Faktor_Items_TMP WHERE NEWID_Faktor = @NEWID_Faktor", S)))
    End Sub

    <Fact>
    Public Sub The_first_start_upgrades_the_shipped_schema_and_the_next_runs_no_step()
        Assert.True(Data_Check_Version("1.2026.1.45"))
        Assert.Equal("1.2026.01.045", CStr(Data_Find_Data_PR("SELECT MAX(Name_Version) FROM S_Version", Nothing)))
        Assert.Equal(72, CInt(Data_Find_Data_PR("SELECT COUNT(*) FROM P_MeasurementUnits", Nothing)))
        Assert.True(Data_Data_PR("INSERT INTO W_Revoke (FaktorType, Date_W_Faktor, Code_Store, Olgo, Send_Status, Status, Date_Create, Date_Update, Code_User, Save_Setting) VALUES (0, '1403/01/01 10:00', 1, 0, 0, 1, GETDATE(), GETDATE(), 1, 'Save_Setting')"))

        ' A second start: the .013 step would delete every product and unit.
        Assert.True(Data_Set(New_Product(101, "سیب")))
        Assert.True(Data_Check_Version("1.2026.1.45"))
        Assert.Equal(1, CInt(Data_Find_Data_PR("SELECT COUNT(*) FROM P_Product", Nothing)))
        Assert.Equal(1, CInt(Data_Find_Data_PR("SELECT COUNT(*) FROM S_Version", Nothing)))
    End Sub

    <Fact>
    Public Sub The_administrator_logs_in_with_the_password_that_the_user_form_hashes()
        Start()
        Assert.True(PM_User_Check("admin", "admin"))
        Assert.Equal(1.0, E_Users.Code_User)
        Assert.False(PM_User_Check("admin", New S_User_Setting().Get_Hash("admin")))
    End Sub
End Class
