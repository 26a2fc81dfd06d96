Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>Sales invoices (Form_W_Faktor, Form_W_Faktoritems) and warehouse receipts (Form_W_Input).</summary>
Public Class Invoice_Tests
    Inherits Program_Test

    ''' <summary>A product of tax table 1 (10%) in unit 1.</summary>
    Private Shared Sub Add_Product(ByVal Code As Long, ByVal Price As Double, Optional ByVal Gtin As String = Nothing)
        ' The product's name is "P" followed by its code, so product 1 is named "P1".
        Dim P As New P_Product
        P.Code_Product.Value = Code
        P.Name_Product.Value = "P" & Code
        P.Gtin.Value = Gtin
        P.Price.Value = Price
        P.Code_P_TaxCategory.Value = 1
        P.Code_P_MeasurementUnits.Value = 1
        P.Code_P_Category.Value = 1
        P.ProductTypeId.Value = 0
        P.Status.Value = 1
        P.Code_User.Value = 1
        ' Data_Set with 0 saves a new product under the code set above, and Code is what the tests
        ' later use to pick it in a line or in a sheet.
        Assert.True(Public_Data.Data_Set(P, 0))
    End Sub

    ''' <summary>
    ''' Each line goes through the item form, as a user adds it. The handler is registered before
    ''' Cmd_Add is clicked, because the item form opens from that click; it fills product, quantity
    ''' and discount and then saves.
    ''' </summary>
    Private Sub Add_Line(ByVal F As Form_W_Faktor, ByVal Product As Long, ByVal Num As Double, ByVal Dis As Double)
        On_Dialog(Of Form_W_Faktoritems)(
            Sub(I)
                I.Code_P_Product.Value = Product
                I.Num_Factor.Value = Num
                I.Price_Dis.Value = Dis
                I.CmdSave.PerformClick()
            End Sub)
        ' The lines tab is selected before the click, so the add button is used from the lines
        ' tab.
        F.TabControl1.SelectedTab = F.TabPage3
        F.Cmd_Add.PerformClick()
        Pump()
    End Sub

    ''' <summary>Makes current the grid's row whose column (by caption) holds Value.</summary>
    Private Shared Sub Go_To(ByVal Grid As ERP.Tools.UC_Grid, ByVal Caption As String, ByVal Value As Double)
        ' The row is picked by comparing Val of the column's text with Value, so text such as "2"
        ' matches 2. Grid.Value is set to that row's first column. First throws when no row
        ' matches, which fails the test.
        Grid.Value = CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow)().First(Function(R) Val(R(Caption).ToString()) = Value)(0)
    End Sub

    Private Shared Function Count(ByVal SQL As String) As Integer
        ' Val of the first cell's text is taken, so a NULL or empty result counts as 0. The helper
        ' is also used to read single amounts such as SUM_End.
        Return CInt(Val(Public_Data.Data_Find_Data_PR(SQL, Nothing)))
    End Function

    <Fact>
    Public Sub An_invoice_with_two_lines_is_saved_and_reopened_with_its_totals()
        Add_Product(1, 1000)
        Add_Product(2, 500)
        Dim F As New Form_W_Faktor
        F.Show()
        Pump()
        ' With no invoice yet, the new invoice's serial is 1; after the save the next new form
        ' shows 2.
        Assert.Equal("1", F.SN_Factor.Value.ToString())
        Add_Line(F, 1, 3, 200)
        Add_Line(F, 2, 2, 0)
        Assert.Equal(2, F.MSH.RowCount)
        ' 3 x 1000 - 200 = 2800 with VAT 280, and 2 x 500 = 1000 with VAT 100.
        Assert.Equal(200.0, F.SUM_Dis.Val_Value)
        Assert.Equal(3800.0, F.SUM_AfterDis.Val_Value)
        Assert.Equal(380.0, F.SUM_TaxA.Val_Value)
        Assert.Equal(4180.0, F.SUM_End.Val_Value)
        F.CmdSave.PerformClick()
        Pump()
        ' An empty join means the save raised no message at all.
        Assert.Equal("", String.Join("|", Messages))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM W_Faktor"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM W_Faktor_Items"))
        ' While an invoice is open its lines are held in W_Faktor_Items_TMP, and the save empties
        ' that table.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM W_Faktor_Items_TMP"))

        Dim G As New Form_W_Faktor(1)
        G.Show()
        Pump()
        Assert.Equal(2, G.MSH.RowCount)
        Assert.Equal(4180.0, G.SUM_End.Val_Value)
        ' Reopening an invoice and leaving it also leaves the TMP table empty.
        G.CmdExit.PerformClick()
        Pump()
        Assert.Equal(0, Count("SELECT COUNT(*) FROM W_Faktor_Items_TMP"))
        Dim H As New Form_W_Faktor
        H.Show()
        Pump()
        Assert.Equal("2", H.SN_Factor.Value.ToString())
    End Sub

    <Fact>
    Public Sub An_invoice_is_edited_and_saved_again()
        Add_Product(1, 1000)
        Add_Product(2, 500)
        Dim F As New Form_W_Faktor
        F.Show()
        Pump()
        Add_Line(F, 1, 3, 200)
        Add_Line(F, 2, 2, 0)
        F.CmdSave.PerformClick()
        Pump()

        Dim G As New Form_W_Faktor(1)
        G.Show()
        Pump()
        G.TabControl1.SelectedTab = G.TabPage3
        ' The line of product 2 gets 4 pieces and an other tax of 5%; the line of product 1 goes.
        Go_To(G.MSH, New W_Faktor_Items().Code_Product.Caption, 2)
        On_Dialog(Of Form_W_Faktoritems)(
            Sub(I)
                Assert.Equal(2.0, I.Num_Factor.Val_Value)
                I.Num_Factor.Value = 4
                I.Tax_Rate_Other1.Value = 5
                ' The other tax is taken from the new quantity: 5% of 4 x 500 = 2000 is 100.
                Assert.Equal(100.0, I.Tax_Price_Other1.Val_Value)
                Assert.Equal(0.0, I.Tax_Price_Other2.Val_Value)
                I.CmdSave.PerformClick()
            End Sub)
        ' TMI_Edit opens the item form for the current row (product 2), and the handler registered
        ' above edits it.
        G.TMI_Edit.PerformClick()
        Pump()
        Go_To(G.MSH, New W_Faktor_Items().Code_Product.Caption, 1)
        G.TMI_Delete.PerformClick()
        Pump()
        ' 4 x 500 = 2000, VAT 200, other tax 100.
        Assert.Equal(2300.0, G.SUM_End.Val_Value)
        G.CmdSave.PerformClick()
        Pump()
        Assert.Equal(1, Count("SELECT COUNT(*) FROM W_Faktor"))
        ' Count reads SUM_End here, so the saved total must be 2300.
        Assert.Equal(2300, Count("SELECT SUM_End FROM W_Faktor"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM W_Faktor_Items WHERE Code_W_Faktor = 1 AND Num_Factor = 4"))
        ' The deleted line of product 1 is gone from the stored lines.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM W_Faktor_Items"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM W_Faktor_Items_TMP"))
    End Sub

    <Fact>
    Public Sub A_receipt_raises_a_products_stock()
        Add_Product(1, 1000)
        Add_Product(2, 500)
        Dim Provider As New W_Provider
        Provider.Name_Provider.Value = "S1"
        Provider.Status.Value = 1
        Assert.True(Public_Data.Data_Set(Provider, 0))
        Dim F As New Form_W_Input
        F.Show()
        Pump()
        F.Code_Factor.Value = "F-100"
        F.Code_Provider.Value = 1
        ' A picture is set so the reopened receipt can be checked for it.
        F.UC_Pic1.Image = New Bitmap(4, 4)
        F.TabControl1.SelectedTab = F.TabPage3
        ' Receipt lines are typed straight into the form's fields, with no dialog: product 1 x 5,
        ' product 2 x 7, product 1 x 9.
        For Each Line In {({1, 5}), ({2, 7}), ({1, 9})}
            F.Code_Product.Value = Line(0)
            F.Num_Factor.Value = Line(1)
            F.Cmd_Add.PerformClick()
        Next
        Pump()
        Assert.Equal(3, F.MSH.RowCount)
        ' The line of 7 is edited to 4, the line of 9 deleted.
        Go_To(F.MSH, New W_Input_Items().Num_Factor.Caption, 7)
        ' In edit mode Cmd_Add writes the new quantity back to the current line, so no line is
        ' added.
        F.TMI_Edit.PerformClick()
        F.Num_Factor.Value = 4
        F.Cmd_Add.PerformClick()
        Go_To(F.MSH, New W_Input_Items().Num_Factor.Caption, 9)
        F.TMI_Delete.PerformClick()
        Pump()
        Assert.Equal(2, F.MSH.RowCount)
        F.CmdSave.PerformClick()
        Pump()
        Assert.Equal("", String.Join("|", Messages))
        ' Saving the receipt empties W_Input_Items_TMP.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM W_Input_Items_TMP"))

        Dim G As New Form_W_Input(1)
        G.Show()
        Pump()
        Assert.Equal("F-100", G.Code_Factor.Value)
        Assert.Equal(2, G.MSH.RowCount)
        Assert.NotNull(G.UC_Pic1.Image)
        G.CmdExit.PerformClick()

        Dim Main As New MdiMainForm
        Main.Show()
        Pump()
        Main.MT_P_Product.PerformClick()
        Pump()
        ' The product list opens as a Form_List inside the main form's first tab.
        Dim List = Main.TabControl1.TabPages(0).Controls.OfType(Of Form_List)().Single()
        Dim Rows = CType(List.MSH.DataSource, DataTable)
        Dim Stock = New P_Product().GET_P_Inventory.Caption
        ' Rows are sorted by their first column, product code. The stocks are 5 for product 1 (its
        ' line of 9 was deleted) and 4 for product 2 (edited from 7).
        Assert.Equal({5, 4}, Rows.Select("", "[" & Rows.Columns(0).ColumnName & "]").Select(Function(R) CInt(R(Stock))))
    End Sub

    <Fact>
    Public Sub The_invoice_type_pattern_buyer_and_payment_rules()
        Add_Product(1, 1000)
        Dim C As New S_Customer
        C.CustomerType.Value = 1
        C.CustomerName.Value = "Co"
        C.NationalCode.Value = "10101010101"
        C.Code_Store.Value = 1
        C.Status.Value = 1
        Assert.True(Public_Data.Data_Set(C, 0))
        Dim F As New Form_W_Faktor
        F.Show()
        Pump()
        ' No buyer: two patterns, cash only, no buyer picker.
        Assert.Equal({2, 1}, {F.Olgo.Items.Count, F.PaymentType.Items.Count})
        Assert.False(F.Code_S_Customer.Visible)
        ' Choosing invoice type 0 gives six patterns and three payment types, and makes the buyer
        ' picker shown and required.
        F.FaktorType.SelectedIndex = 0
        Assert.Equal({6, 3}, {F.Olgo.Items.Count, F.PaymentType.Items.Count})
        Assert.True(F.Code_S_Customer.Visible AndAlso F.Code_S_Customer.IS_Validate)
        ' The buyer picker fills the buyer; a legal person needs an economic number and shows the branch.
        F.Code_S_Customer.Value = 1
        Assert.Equal({"Co", "10101010101"}, {F.CustomerName.Value, F.NationalCode.Value})
        ' The picked customer's type 1 selects index 1 of the buyer type.
        Assert.Equal(1, F.CustomerType.SelectedIndex)
        Assert.True(F.EconomicalNumber.IS_Validate AndAlso F.Shobe_CS.Visible)
        ' An air ticket needs the flight type and the national id; a foreign flight the passport.
        F.Olgo.SelectedIndex = 4
        Assert.True(F.ParvazType.Visible AndAlso F.ParvazType.IS_Validate AndAlso F.NationalCode.IS_Validate)
        F.ParvazType.SelectedIndex = 1
        Assert.True(F.Passport.IS_Validate)

        Add_Line(F, 1, 10, 0)
        F.TabControl1.SelectedTab = F.TabPage2
        ' Cash: the cash amount is locked at the total (10000 + VAT 1000).
        Assert.Equal({11000.0, 0.0}, {F.SUM_Naghd.Val_Value, F.SUM_Nesie.Val_Value})
        Assert.False(F.SUM_Naghd.Enabled)
        ' Cash and credit: the cash amount is typed; the credit is the rest before taxes.
        F.PaymentType.SelectedIndex = 2
        Assert.True(F.SUM_Naghd.Enabled)
        F.SUM_Naghd.Value = 4000
        Assert.Equal(6000.0, F.SUM_Nesie.Val_Value)
        ' In cash and credit, the typed 4000 is written to the held line as its cash amount.
        Assert.Equal(4000, Count("SELECT Price_Naghd FROM W_Faktor_Items_TMP"))
        ' The cash amount's tax share is stored as 363, the whole part of 4000 x 10 / 110 ≈ 363.6.
        Assert.Equal(363, Count("SELECT Price_Naghd_Tax FROM W_Faktor_Items_TMP"))
        ' Credit: no cash.
        F.PaymentType.SelectedIndex = 1
        Assert.False(F.SUM_Naghd.Visible)
        Assert.Equal(10000.0, F.SUM_Nesie.Val_Value)
        F.CmdSave.PerformClick()
        Pump()
        ' A credit invoice is saved with PaymentType 1, no cash, and the whole pre-tax 10000 as
        ' credit.
        Assert.Equal(10000, Count("SELECT SUM_Nesie FROM W_Faktor WHERE PaymentType = 1 AND ISNULL(SUM_Naghd, 0) = 0"))
    End Sub

    <Fact>
    Public Sub Items_are_imported_from_a_spreadsheet()
        Add_Product(1, 1000, "6260001")
        Add_Product(2, 500, "6260002")
        Add_Product(3, 700, "6260000000011")
        Dim R As New Form_W_Input
        R.Show()
        Pump()
        R.TabControl1.SelectedTab = R.TabPage3
        ' Barcode and quantity; a barcode of no product is left out.
        On_File_Dialog(Sheet({"6260002", 3}, {"6260001", 2}, {"999", 1}))
        R.CMD_Import_Excel.PerformClick()
        Pump()
        Assert.Equal(2, R.MSH.RowCount)
        Assert.Equal(5, Count("SELECT SUM(Num_Factor) FROM W_Input_Items_TMP"))
        ' Barcodes stored as number cells.
        On_File_Dialog(Sheet({6260000000011L, 4}))
        R.CMD_Import_Excel.PerformClick()
        Pump()
        Assert.Equal(4, Count("SELECT Num_Factor FROM W_Input_Items_TMP WHERE Code_Product = 3"))

        Dim F As New Form_W_Faktor
        F.Show()
        Pump()
        F.TabControl1.SelectedTab = F.TabPage3
        ' Product, quantity, unit, price, discount, tax rate, cash.
        On_File_Dialog(Sheet({1, 3, 1, 1000, 100, 10, 0}, {2, 2, 1, 500, 0, 10, 0}))
        F.CMD_Import_Excel.PerformClick()
        Pump()
        ' Both sheet rows become lines, each matched by product code in the first column.
        Assert.Equal(2, F.MSH.RowCount)
        ' The sheet's discount is per piece: 3 x (1000 - 100) + 2 x 500 = 3700, VAT 370.
        Assert.Equal({300.0, 3700.0, 370.0, 4070.0}, {F.SUM_Dis.Val_Value, F.SUM_AfterDis.Val_Value, F.SUM_TaxA.Val_Value, F.SUM_End.Val_Value})
    End Sub
End Class
