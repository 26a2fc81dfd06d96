Imports ERP.Data
Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>The program's data calls (Public_Data and the WS_Data_Class behind it) on the upgraded schema.</summary>
Public Class Data_Tests
    Inherits Program_Test

    ''' <summary>
    ''' Builds an unsaved product with the given code. Sku is "2710000" followed by the code, so
    ''' code 101 gives "2710000101" and products with different codes also differ in Sku. Price 1000
    ''' and Status 1 are fixed for every product made here.
    ''' </summary>
    Private Shared Function New_Product(Code As Long, Name As String) As P_Product
        Dim P As New P_Product
        P.Code_Product.Value = Code
        P.Name_Product.Value = Name
        P.Sku.Value = "2710000" & Code
        P.Price.Value = 1000
        P.Status.Value = 1
        Return P
    End Function

    ''' <summary>
    ''' Returns the first value of a scalar query as an Integer. xPA carries the @-named parameters
    ''' that the SQL uses, and Nothing is passed for a query that has none.
    ''' </summary>
    Private Shared Function Count(SQL As String, Optional xPA As Data_ParametrCollection = Nothing) As Integer
        Return CInt(Public_Data.Data_Find_Data_PR(SQL, xPA))
    End Function

    <Fact>
    Public Sub A_saved_record_reads_back_and_an_update_writes_only_the_assigned_columns()
        Dim C As New S_Customer
        C.CustomerName.Value = "علی رضایی"
        C.CustomerType.Value = 0
        C.Code_Store.Value = 1
        C.Status.Value = 1
        Dim ID As Double
        ' With 0 as the second argument, Data_Set inserts a new row and hands the new key back
        ' through ID. The test needs ID to be positive, because the later calls use it as the
        ' row's key.
        Assert.True(Public_Data.Data_Set(C, 0, Nothing, ID))
        Assert.True(ID > 0)

        ' U has only Mobile assigned. Saving U under ID and then reading CustomerName back
        ' unchanged shows that an update writes the assigned columns and leaves the others as they
        ' were.
        Dim U As New S_Customer
        U.Mobile.Value = "09120000000"
        Assert.True(Public_Data.Data_Set(U, ID))

        Dim G As New S_Customer
        Assert.True(Public_Data.Data_Get(G, ID))
        Assert.Equal("علی رضایی", G.CustomerName.Value)
        Assert.Equal("09120000000", G.Mobile.Value)
        ' Name_Store is never assigned on C, yet it reads back the name of store 1. So Data_Get
        ' fills it from the store that Code_Store points to.
        Assert.Equal("فروشگاه مرکزی", G.Name_Store.Value)

        ' No row: True, and every value Nothing (the sign-in tests Code_User = Nothing).
        Dim None As New S_Customer
        ' ID + 1 is a key past the only customer this test inserted.
        Assert.True(Public_Data.Data_Get(None, ID + 1))
        Assert.Null(None.Code_Customer.Value)
    End Sub

    <Fact>
    Public Sub A_duplicate_key_is_refused_with_SQL_Servers_number_2627_and_its_own_message()
        Assert.True(Public_Data.Data_Set(New_Product(101, "سیب")))
        ' The second save reuses code 101 and collides on the key. Data_Set returns False and
        ' shows exactly one message, which Messages.Single checks.
        Assert.False(Public_Data.Data_Set(New_Product(101, "گلابی")))
        Assert.Contains("اطلاعات تکراری است", Messages.Single())
        Dim ID As Double, E As SqlClient.SqlException = Nothing
        ' Calling the save class directly hands back the raw SqlException through E. That lets the
        ' test check the server's error number as well as the message that Data_Set shows.
        Assert.False(Public_Data.WS_Data.WS_Data_Table_Save_Class(New_Product(101, "گلابی"), 0, Nothing, ID, E))
        Assert.Equal(2627, E.Number)
    End Sub

    <Fact>
    Public Sub A_list_search_finds_by_the_chosen_column()
        ' Of the three products, only codes 1 and 3 have names containing the search word, so the
        ' search expects exactly those two.
        For Each P In {New_Product(1, "سیب قرمز"), New_Product(2, "گلابی"), New_Product(3, "سیب زرد")}
            Assert.True(Public_Data.Data_Set(P))
        Next
        Dim Cls As MVC_Classes = New P_Product
        Dim Z_Type As SqlDbType
        ' Find_SQL takes a column caption, returns the filter text for that column, and sets
        ' Z_Type to the column's SQL type. That type is then given to @STID, and the %...% pattern
        ' makes the match a substring match.
        Dim Find As String = Cls.Find_SQL(New P_Product().Name_Product.Caption, Z_Type)
        Dim xPA As New Data_ParametrCollection
        xPA.Add("@STID", Z_Type, "%سیب%")
        Dim DT As New DataTable
        ' The DESC order puts code 3 before code 1, and that order is what the next assertion
        ' expects.
        Assert.True(Public_Data.Data_List(Cls, DT, Find, xPA, " Order By Code_Product DESC", " TOP 100 ", Nothing, False))
        Assert.Equal({3L, 1L}, DT.Rows.Cast(Of DataRow)().Select(Function(R) CLng(R(0))).ToArray())
        ' The result columns are named by their captions, not by their database names.
        Assert.Equal(New P_Product().Code_Product.Caption, DT.Columns(0).ColumnName)
    End Sub

    <Fact>
    Public Sub Invoice_items_staged_by_the_form_are_saved_under_the_invoice_and_copied_back_for_editing()
        Assert.True(Public_Data.Data_Set(New_Product(101, "سیب")))
        ' The invoice and its staged lines share this key. It has 25 digits, which is beyond the
        ' range of Long, so it is held as a Decimal.
        Dim GU_ID As Decimal = 1001000123456789012345678D
        Dim F As New W_Faktor
        F.NEWID_Faktor.Value = GU_ID
        F.SN_Factor.Value = 1
        F.Code_Store.Value = 1
        Dim Code_Faktor As Double
        Assert.True(Public_Data.Data_Set(F, 0, Nothing, Code_Faktor))

        ' The form edits its lines in the staging table, under its GU_ID.
        Dim Items As New W_Faktor_Items
        ' Pointing Z_Name_Table at Z_Name_TMP makes this instance work on the staging table.
        ' SQL_SUM_Calculate and the TMP calls below rely on that.
        Items.Z_Name_Table = Items.Z_Name_TMP
        For Each Num In {2D, 3D}
            Dim L As New W_Faktor_Items
            L.Z_Name_Table = L.Z_Name_TMP
            L.NEWID_Faktor.Value = GU_ID
            ' A value of 0 means the line is not yet tied to a saved invoice. Data_TMP_Update
            ' writes the real invoice key into it later.
            L.Code_W_Faktor.Value = 0
            L.Code_Product.Value = 101
            L.Num_Factor.Value = Num
            L.Price.Value = 1000
            L.Price_Dis.Value = 0
            ' Price 1000 with no discount gives these values: quantity 2 has Tax_Price 200 and
            ' SUM_Price 2200, and quantity 3 has 300 and 3300.
            L.Tax_Price.Value = Num * 100
            L.SUM_Price.Value = Num * 1100
            Assert.True(Public_Data.Data_Set(L))
        Next
        ' The totals: column 0 returned, the rest of the row in Results.
        Dim Results As New List(Of Object)
        Dim S As New Data_ParametrCollection
        Items.NEWID_Faktor.Set_Param(S, GU_ID)
        ' Column 0 is 2, one for each staged line under GU_ID.
        Assert.Equal(2, CInt(Public_Data.Data_Find_Data_PR(Items.SQL_SUM_Calculate(), S, Results)))
        ' The six sums follow from the two lines: 5000 = (2+3)×1000, a discount of 0, 5000 after
        ' the discount, tax 500 = 200+300, 0, and 5500 = 2200+3300.
        Assert.Equal({5000D, 0D, 5000D, 500D, 0D, 5500D}, Results.Take(6).Select(Function(V) CDec(V)).ToArray())

        ' Saving: the staged lines take the invoice's key and move to the real table.
        Dim P As New Data_ParametrCollection
        Items.NEWID_Faktor.Set_Param(P, GU_ID)
        Items.Code_W_Faktor.Set_Param(P, Code_Faktor)
        ' This writes Code_Faktor into every staged row that has this GU_ID, using both parameters
        ' in P. It must run before Data_TMP_Save, so that the moved lines carry the invoice key.
        Assert.True(Public_Data.Data_TMP_Update(Items, Items.Code_W_Faktor.DB_Name, Items.NEWID_Faktor.DB_Name_Param(" Where ", " = "), P))
        ' The NEWID_Faktor condition is added after AND on the F2 alias, so only this invoice's
        ' staged rows are moved.
        Assert.True(Public_Data.Data_TMP_Save(Items, New W_Faktor_Items, 0, Items.Code_W_Faktor.DB_Name, P, Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")))
        Dim K As New Data_ParametrCollection
        Items.Code_W_Faktor.Set_Param(K, Code_Faktor)
        ' Counting by Code_W_Faktor checks that both lines arrived in the real table under the
        ' invoice's key.
        Assert.Equal(2, Count("SELECT COUNT(*) FROM W_Faktor_Items WHERE Code_W_Faktor = @Code_W_Faktor", K))

        ' Opening the invoice again: the staging table is cleared for its GU_ID and refilled from
        ' the saved lines; saving again replaces the lines rather than adding to them.
        Dim Open As New W_Faktor_Items
        ' The delete runs before the insert, so refilling the staging rows does not pile onto rows
        ' that are still staged for this GU_ID.
        Assert.True(Public_Data.Data_TMP_Delete(Open, GU_ID, "NEWID_Faktor", Open.NEWID_Faktor.Type))
        Assert.True(Public_Data.Data_TMP_Insert(Open, "NEWID_Faktor", GU_ID, K, Open.Code_W_Faktor.DB_Name_Param(" Where ", " = ")))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM W_Faktor_Items_TMP WHERE NEWID_Faktor = @NEWID_Faktor", S))
        ' This save passes Code_Faktor instead of 0, which is the case of an invoice that already
        ' exists. The whole table still holds 2 rows after it.
        Assert.True(Public_Data.Data_TMP_Save(Items, New W_Faktor_Items, Code_Faktor, Items.Code_W_Faktor.DB_Name, P, Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM W_Faktor_Items"))
    End Sub

    <Fact>
    Public Sub The_first_start_upgrades_the_shipped_schema_and_the_next_runs_no_step()
        Dim Data_Folder As String = Path.Combine(Folder, "new")
        ' A new database is built in its own folder. Setting db_ServerName to that folder sends
        ' the following data calls to it.
        Make_Schema_Database(Data_Folder)
        Public_Data.WS_Data.E_Data.db_ServerName = Data_Folder

        ' Program version 1.2026.1.45 is stored as "1.2026.01.045": the third part is padded to
        ' two digits and the last part to three. That padded text is what MAX(Name_Version)
        ' compares.
        Assert.True(Public_Data.Data_Check_Version("1.2026.1.45"))
        Assert.Equal("1.2026.01.045", CStr(Public_Data.Data_Find_Data_PR("SELECT MAX(Name_Version) FROM S_Version", Nothing)))
        ' The upgrade is expected to leave 72 measurement units with no OldCode. The list test in
        ' Form_Tests also starts from 72 units.
        Assert.Equal(72, Count("SELECT COUNT(*) FROM P_MeasurementUnits WHERE OldCode IS NULL"))
        ' This insert names each of these W_Revoke columns, so it succeeds only if the upgraded
        ' table has all of them.
        Assert.True(Public_Data.Data_Data_PR("INSERT INTO W_Revoke (FaktorType, Date_W_Faktor, Code_Store, Olgo, Send_Status, Status, Date_Create, Date_Update, Code_User, Save_Setting) VALUES (0, '1403/01/01 10:00', 1, 0, 0, 1, GETDATE(), GETDATE(), 1, 'Save_Setting')"))

        ' The next start: the .013 step would delete every product.
        Assert.True(Public_Data.Data_Set(New_Product(101, "سیب")))
        ' The stored version already equals the program's version. The product saved just before
        ' survives, S_Version keeps its single row, and no message is shown.
        Assert.True(Public_Data.Data_Check_Version("1.2026.1.45"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM P_Product"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM S_Version"))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub An_older_program_goes_on_with_a_newer_database_that_is_not_critical_when_the_user_says_yes()
        ' This adds a stored version one step above the program's version, with ISCritical 0,
        ' which the test's name calls not critical.
        Assert.True(Public_Data.Data_Data_PR("INSERT INTO S_Version (Name_Version, ISCritical) VALUES ('1.2026.01.046', 0)"))
        ' The handler closes the update form when it appears. The check still returns True, and it
        ' shows a single message asking whether to go on.
        On_Dialog(Of ERP.Tools.Form_Update)(Sub(F) F.Close())
        Assert.True(Public_Data.Data_Check_Version("1.2026.1.45"))
        Assert.Contains("مایل به ادامه", Messages.Single())
    End Sub
End Class
