Imports ERP.Public.EMVC
Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>
''' Spreadsheet imports of products and customers, and a store linked to a Sarresid database (made
''' by the test from stubs/Sarresid) whose invoices and accounts come in through the sales menu's lists.
''' </summary>
Public Class Import_Tests
    Inherits Program_Test

    ''' <summary>Loads the sheet with the form's Excel button and returns the rows of its preview; then saves.</summary>
    Private Function Import(Form As ERP.Tools.Form_Save, Button As Button, Grid As ERP.Tools.UC_Grid, File_Name As String) As Integer
        ' The form is shown and the message queue pumped before the file dialog is primed, so the
        ' Excel button's click finds its controls loaded and gets File_Name as the dialog's
        ' answer.
        Form.Show()
        Pump()
        On_File_Dialog(File_Name)
        Button.PerformClick()
        Pump()
        ' Rows are counted from the preview grid before the save, so a second import of the same
        ' sheet returns 0 when every row is already stored.
        Dim Rows As Integer = Grid.RowCount
        Form.CmdSave.PerformClick()
        Pump()
        Return Rows
    End Function

    ''' <summary>
    ''' Each call opens a new Form_List, so its row count is read fresh from the database rather
    ''' than from an earlier list.
    ''' </summary>
    Private Shared Function List(Type As Table_Type) As Form_List
        Dim L As New Form_List(Type)
        L.Show()
        Pump()
        Return L
    End Function

    <Fact>
    Public Sub Products_of_a_sheet_are_added_once()
        Dim File_Name As String = Sheet({101.0, "پیچ", 1000.0, 1.0, "SK-1", 1.0}, {102.0, "مهره", 2500.0, 1.0, "SK-2", 1.0})
        ' The product count before the import lets the test check growth without depending on how
        ' many products the test database starts with.
        Dim Before As Integer = List(Table_Type.MT_P_Product).MSH.RowCount
        Dim F As New Form_Import_Product
        Assert.Equal(2, Import(F, F.CMD_Import_Excel_C, F.MSH, File_Name))
        ' The save shows its success message, collected in Messages.
        Assert.Contains("ذخیره با موفقیت انجام شد", Messages)
        F = New Form_Import_Product
        ' A fresh form re-imports the same sheet, and its preview is empty because both products
        ' are already stored.
        Assert.Equal(0, Import(F, F.CMD_Import_Excel_C, F.MSH, File_Name))
        ' Two saves of the same sheet add only two products in all.
        Assert.Equal(Before + 2, List(Table_Type.MT_P_Product).MSH.RowCount)
        Dim P As New P_Product
        ' The sheet's first column (102 here) becomes the product's code, so the product is found
        ' by that code.
        Assert.True(Public_Data.Data_Get(P, 102))
        Assert.Equal("مهره", P.Name_Product.Value)
        Assert.Equal(2500.0, CDbl(P.Price.Value))
    End Sub

    <Fact>
    Public Sub Customers_of_a_sheet_are_added_once()
        ' code, name, type (1-5), mobile, city, address, postal code, national code
        Dim File_Name As String = Sheet({10.0, "رضا احمدی", 1.0, "09121111111", 1.0, "تهران", "1111111111", "0012345678"},
                                        {11.0, "شرکت نمونه", 2.0, "09122222222", 1.0, "کرج", "2222222222", "10101010101"})
        Dim Before As Integer = List(Table_Type.MT_S_Customer).MSH.RowCount
        Dim F As New Form_Import_Customer
        Assert.Equal(2, Import(F, F.CMD_Import_Excel_C, F.MSH, File_Name))
        F = New Form_Import_Customer
        Assert.Equal(0, Import(F, F.CMD_Import_Excel_C, F.MSH, File_Name))
        Assert.Equal(Before + 2, List(Table_Type.MT_S_Customer).MSH.RowCount)
        Dim C As New S_Customer
        ' The customer's code is not the sheet's first column; the sheet's code 10 is stored in
        ' Code_SF, so the row is found through a WHERE on it.
        Assert.True(Public_Data.Data_Get(C, 0, Nothing, " WHERE Code_SF = 10"))
        Assert.Equal("رضا احمدی", C.CustomerName.Value)
        ' The sheet's type 1 is stored as CustomerType 0.
        Assert.Equal(0, CInt(C.CustomerType.Value))
        ' The sheet gives no store, yet the customer is saved in store 1.
        Assert.Equal(1, CInt(C.Code_Store.Value))
    End Sub

    ''' <summary>
    ''' A Sarresid database beside the program's (stubs/Sarresid, filled here): account 55 of a
    ''' person and 56 of no person; goods invoice 120 of account 55 with two lines, a purchase
    ''' invoice (type 22) and service invoice 7. Store 1 is linked to it through the store form.
    ''' </summary>
    Private Sub Link_Sarresid()
        ' The connection opens the same server as the program's own database (Folder), and the
        ' Sarresid database is created there beside it.
        Using Cn As New SqlServer.SqlServerConnection("Data Source=" & Folder)
            Cn.Open()
            Using Cmd = Cn.CreateCommand()
                Cmd.CommandText = "CREATE DATABASE Sarresid"
                Cmd.ExecuteNonQuery()
                Cn.ChangeDatabase("Sarresid")
                ' The schema script is read from the test assembly's folder, and it must run
                ' before the inserts below, which fill its tables.
                SqlServer.SqlCmd.RunScript(Cn, Path.Combine(Path.GetDirectoryName(GetType(Import_Tests).Assembly.Location), "Sarresid_Schema.sql"))
                ' The H_Sarfasl rows' last value marks a person: 1 for account 55 and 0 for
                ' account 56. In A_Faktor, invoice 120 is type 21 and 121 is type 22. Service
                ' invoice 7 points to service 3 from KH_T_DTL.
                Cmd.CommandText = "INSERT INTO H_Sarfasl VALUES (55, N'علی رضایی', '0012345678', '1234567890', '10101010101', '09121234567', N'تهران، خیابان یک', 1)
                    INSERT INTO H_Sarfasl VALUES (56, N'صندوق', NULL, NULL, NULL, NULL, NULL, 0)
                    INSERT INTO A_Faktor VALUES (120, 21, '1403/05/12', 7, 55, N'علی رضایی', N'فروش', 2000, 2520, 0, 30520)
                    INSERT INTO A_Faktor VALUES (121, 22, '1403/05/12', 8, 55, N'علی رضایی', N'خرید', 0, 0, 0, 5000)
                    INSERT INTO A_Faktor_DTL VALUES (1, 120, '4011', 2, 1, '99', 10000, 1000, 1)
                    INSERT INTO A_Faktor_DTL VALUES (2, 120, '4011', 1, 10, '99', 1000, 0, 1)
                    INSERT INTO KH_T_DTL VALUES (3)
                    INSERT INTO KH_Khadamat VALUES (7, '1403/05/13', 9, 55, N'علی رضایی', N'نصب', 0, 0, 0, 2000)
                    INSERT INTO KH_Khadamat_DTL VALUES (1, 7, 3, 1, '99', 2000, 0, 0)"
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        ' The program's product of Sarresid's goods code 4011, and its unit of Sarresid's unit 99.
        Dim P As New P_Product
        P.Code_Product.Value = 11
        P.Name_Product.Value = "کالای سررسید"
        ' Code_SR 4011 matches the goods code of both lines of invoice 120.
        P.Code_SR.Value = 4011
        P.Status.Value = 1
        Assert.True(Public_Data.Data_Set(P))
        Assert.True(Public_Data.Data_Data_PR("UPDATE P_MeasurementUnits SET OldCode = '99' WHERE Code_P_MeasurementUnits = 1"))

        ' Store 1 is linked through the store form's own save rather than by SQL, so that whatever
        ' the form does on save runs. The lists below have rows only after this save.
        Dim Store As New Form_S_Store(1)
        Store.Show()
        Pump()
        Store.TaxID.Value = "A1B2C3"
        Store.Code_Meli.Value = "10101010101"
        Store.TaxServerURL.Value = Folder
        Store.PrivateKey.Value = "key"
        ' Sarresid_DBName names the database created above.
        Store.Sarresid_DBName.Value = "Sarresid"
        Store.CmdSave.PerformClick()
        Pump()
    End Sub

    ''' <summary>Upgrade step .045 re-points the views of every store that names a Sarresid database.</summary>
    <Fact>
    Public Sub The_upgrade_links_the_views_again()
        Link_Sarresid()
        For Each V In {"V_Sarrsid_Faktor", "V_Sarrsid_FaktorItems", "V_Sarrsid_Khadamat", "V_Sarrsid_KhadamatItems", "V_Sarresid_Sarfasl"}
            ' Each view is re-pointed to return nothing, so the row count before the upgrade is 0
            ' and any row afterwards comes from the upgrade relinking it.
            Assert.True(Public_Data.Data_Data_PR("ALTER VIEW " & V & " AS SELECT 1 AS F WHERE 1 = 0"))
        Next
        Assert.Equal(0, List(Table_Type.Sarresid_Faktor).MSH.RowCount)
        Assert.True(TaxBox.Public_Update.Public_Update_Master("1.2024.01.039"))
        ' After the upgrade one invoice is listed: goods invoice 120, not purchase invoice 121
        ' (type 22).
        Assert.Equal(1, List(Table_Type.Sarresid_Faktor).MSH.RowCount)
    End Sub

    <Fact>
    Public Sub A_Sarresid_account_becomes_a_customer()
        Link_Sarresid()
        Dim L As Form_List = List(Table_Type.Sarresid_Sarfasl)
        ' Only account 55 is listed; account 56, whose person flag is 0, is not.
        Assert.Equal(1, L.MSH.RowCount)
        ' The customer form opens as a dialog from the list's option button. The handler is
        ' registered before that click, checks that the form is filled from the account, and saves
        ' it.
        On_Dialog(Of Form_S_Customer)(Sub(F)
                                           Assert.Equal("علی رضایی", F.CustomerName.Value)
                                           F.CmdSave.PerformClick()
                                       End Sub)
        L.cmdOption1.PerformClick()
        Pump()
        Dim C As New S_Customer
        Assert.True(Public_Data.Data_Get(C, 0, Nothing, " WHERE Code_SF = 55"))
        Assert.Equal("09121234567", C.Mobile.Value)
        Assert.Equal("0012345678", C.NationalCode.Value)
        ' Account 55 carries the economic number 10101010101 and is stored as CustomerType 1.
        Assert.Equal(1, CInt(C.CustomerType.Value))
        ' Once the account has a customer it leaves the list.
        Assert.Equal(0, L.MSH.RowCount)
    End Sub

    <Fact>
    Public Sub A_Sarresid_invoice_becomes_a_sales_invoice()
        Link_Sarresid()
        Dim Customer As New S_Customer
        Customer.CustomerName.Value = "علی رضایی"
        Customer.CustomerType.Value = 0
        ' The customer is made beforehand with Code_SF 55, so both Sarresid invoices of account 55
        ' are given this customer as buyer.
        Customer.Code_SF.Value = 55
        Customer.Code_S_City.Value = 1
        Customer.Code_Store.Value = 1
        Customer.Status.Value = 1
        Dim Code_Customer As Double
        ' Data_Set returns the new customer's code in Code_Customer, which the invoices are
        ' checked against below.
        Assert.True(Public_Data.Data_Set(Customer, 0, Nothing, Code_Customer))
        ' The goods list and the service list each hold one invoice. In each, the option button
        ' opens an invoice form, and the handler saves that form.
        For Each Type In {Table_Type.Sarresid_Faktor, Table_Type.Sarresid_Khadamat}
            Dim L As Form_List = List(Type)
            Assert.Equal(1, L.MSH.RowCount)
            On_Dialog(Of Form_W_Faktor)(Sub(F)
                                             Pump()
                                             F.CmdSave.PerformClick()
                                         End Sub)
            L.cmdOption1.PerformClick()
            Pump()
        Next
        Dim W As New W_Faktor
        ' SN_Factor takes the Sarresid invoice's number: 7 for goods invoice 120 and 9 for service
        ' invoice 7.
        Assert.True(Public_Data.Data_Get(W, 0, Nothing, " WHERE SN_Factor = 7"))
        Assert.Equal(Code_Customer, CDbl(W.Code_S_Customer.Value))
        ' The Sarresid date '1403/05/12' gets the time "-00:00" appended.
        Assert.Equal("1403/05/12-00:00", W.Date_W_Faktor.Value)
        ' The first line's discount is 1,000 a piece on two: 20,000 + 10,000 - 2,000 + VAT 2,520.
        Assert.Equal({2000.0, 28000.0, 2520.0, 30520.0}, {CDbl(W.SUM_Dis.Value), CDbl(W.SUM_AfterDis.Value), CDbl(W.SUM_TaxA.Value), CDbl(W.SUM_End.Value)})
        Dim Lines As DataTable = Nothing
        ' The lines are read straight from W_Faktor_Items by the saved invoice's code. Both
        ' Sarresid lines of invoice 120 come through, although they share one product.
        Assert.True(Public_Data.WS_Data.WS_Data_Table_List_Class(New W_Faktor_Items, Lines, Nothing, " AND Code_W_Faktor = " & W.Code_W_Faktor.Value))
        Assert.Equal(2, Lines.Rows.Count)
        ' The service invoice's buyer is the customer of its account too.
        Assert.True(Public_Data.Data_Get(W, 0, Nothing, " WHERE SN_Factor = 9"))
        Assert.Equal(Code_Customer, CDbl(W.Code_S_Customer.Value))
    End Sub
End Class
