Imports ERP.Public
Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>Printing, the product report, backup and attach, the update check.</summary>
Public Class Report_Tests
    Inherits Program_Test

    ''' <summary>
    ''' Saves a product under the given code, named "P" plus the code, with tax category and
    ''' measurement unit 1, type 0 and status 1. Data_Set must return True, so a failed save stops
    ''' the test at once. Tests that ignore categories pass category 0.
    ''' </summary>
    Private Shared Sub Add_Product(ByVal Code As Long, ByVal Price As Double, ByVal Category As Long)
        Dim P As New P_Product
        P.Code_Product.Value = Code
        P.Name_Product.Value = "P" & Code
        P.Price.Value = Price
        P.Code_P_TaxCategory.Value = 1
        P.Code_P_MeasurementUnits.Value = 1
        P.Code_P_Category.Value = Category
        P.ProductTypeId.Value = 0
        P.Status.Value = 1
        Assert.True(Public_Data.Data_Set(P, 0))
    End Sub

    ''' <summary>
    ''' Saves the header for store 1 and reads its new key back through Data_Set's fourth argument.
    ''' It then saves one line per product code, each 1 x 100, under that key. Add_Invoice("A", 1,
    ''' 2) gives one header and two lines, and returns the header's key.
    ''' </summary>
    Private Shared Function Add_Invoice(ByVal Customer As String, ByVal ParamArray Products As Long()) As Double
        Dim F As New W_Faktor
        F.CustomerName.Value = Customer
        F.Code_Store.Value = 1
        Dim Code As Double
        Assert.True(Public_Data.Data_Set(F, 0, Nothing, Code))
        For Each P In Products
            Dim I As New W_Faktor_Items
            I.Code_W_Faktor.Value = Code
            I.Code_Product.Value = P
            I.Num_Factor.Value = 1
            I.Price.Value = 100
            Assert.True(Public_Data.Data_Set(I, 0))
        Next
        Return Code
    End Function

    ''' <summary>The tables that the next report form shows, which is then closed.</summary>
    Private Function On_Report() As DataSet
        ' Only the handler is queued here, so DS comes back empty and fills later, when the
        ' watcher hands it the next Form_Report. Callers must call this before pressing print and
        ' then Pump, or the report shows with no handler.
        Dim DS As New DataSet
        On_Dialog(Of ERP.Tools.Form_Report)(
            Sub(R)
                ' Each tab page holds one grid. Its table is copied so the rows outlive the report
                ' form once it is closed. Single fails the test if a page holds no grid or more
                ' than one.
                For Each G In R.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().Select(Function(T) T.Controls.OfType(Of DataGridView)().Single())
                    DS.Tables.Add(CType(G.DataSource, DataTable).Copy())
                Next
                ' Closing the report ends its modal show, so the print click returns to the test.
                R.Close()
            End Sub)
        Return DS
    End Function

    <Fact>
    Public Sub An_invoice_prints_with_its_own_lines()
        ' Invoice A holds products 1 and 2, and invoice B only product 1. The print must therefore
        ' pick A's lines and not every line of product 1.
        Add_Product(1, 100, 0)
        Add_Product(2, 100, 0)
        Dim A As Double = Add_Invoice("A", 1, 2)
        Add_Invoice("B", 1)
        Dim L As New Form_List(EMVC.Table_Type.MT_S_Faktor)
        L.Show()
        Pump()
        L.MSH.Value = A
        Dim DS As DataSet = On_Report()
        L.cmdPrint.PerformClick()
        Pump()
        ' The messages are joined so that a failure shows the text of any box that came up.
        Assert.Equal("", String.Join("|", Messages))
        ' The report's columns are named by caption, so the header table and the lines table are
        ' read through the models' Caption values.
        Assert.Equal(2, DS.Tables.Count)
        Assert.Equal("A", DS.Tables(0).Rows.Cast(Of DataRow).Single()(New W_Faktor().CustomerName.Caption))
        Assert.Equal({1.0, 2.0}, DS.Tables(1).Rows.Cast(Of DataRow).Select(Function(R) CDbl(R(New W_Faktor_Items().Code_Product.Caption))))
    End Sub

    ''' <summary>
    ''' Categories get their keys in the order they are saved, and the test counts on that. A is 1,
    ''' A1 is 2 with parent 1, and B is 3 with no parent (0).
    ''' </summary>
    Private Shared Sub Add_Category(ByVal Name As String, ByVal Parent As Long)
        Dim C As New P_Category
        C.Name_P_Category.Value = Name
        C.Code_Category_Parent.Value = Parent
        Assert.True(Public_Data.Data_Set(C, 0))
    End Sub

    ''' <summary>
    ''' The codes are sorted so that the check does not depend on the grid's row order.
    ''' </summary>
    Private Shared Function Products(ByVal R As Form_RPT_List) As Double()
        Return CType(R.MSH.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(D) CDbl(D(New P_Product().Code_Product.Caption))).OrderBy(Function(C) C).ToArray()
    End Function

    <Fact>
    Public Sub The_product_report_narrows_to_a_category_with_its_sub_categories_and_a_price_range_and_prints_that()
        Add_Category("A", 0)
        Add_Category("A1", 1)
        Add_Category("B", 0)
        ' Product 1 is 100 in A, products 2 and 3 are 200 and 300 in A1, and product 4 is 100 in
        ' B. Category A with its sub-categories and prices 100 to 250 leaves 1 (the bound 100 is
        ' kept) and 2. Product 3 is over 250 and product 4 is outside A.
        Add_Product(1, 100, 1)
        Add_Product(2, 200, 2)
        Add_Product(3, 300, 2)
        Add_Product(4, 100, 3)
        Dim R As New Form_RPT_List
        R.Show()
        ' The form fills its grid as it loads, so it gets a longer pump. Before any filter, all
        ' four products show.
        Pump(700)
        Assert.Equal({1.0, 2.0, 3.0, 4.0}, Products(R))
        R.UC_RPT_Product1.CHB_Code_P_Category.Checked = True
        R.UC_RPT_Product1.List_Category.Value = 1
        R.UC_RPT_Product1.CHB_Price.Checked = True
        R.UC_RPT_Product1.Price1.Value = "100"
        R.UC_RPT_Product1.Price2.Value = "250"
        R.CMD_Report_1.PerformClick()
        Pump()
        Assert.Equal({1.0, 2.0}, Products(R))
        ' The printed report must carry the filtered rows, not the full list. Codes are compared
        ' as text.
        Dim DS As DataSet = On_Report()
        R.cmdPrint.PerformClick()
        Pump()
        Assert.Equal({"1", "2"}, DS.Tables(0).Rows.Cast(Of DataRow).Select(Function(D) D(New P_Product().Code_Product.Caption).ToString()))
    End Sub

    <Fact>
    Public Sub The_unsold_products_are_those_on_no_invoice()
        ' Only product 2 is on an invoice, so the unsold report should give 1 and 3.
        Add_Product(1, 100, 0)
        Add_Product(2, 100, 0)
        Add_Product(3, 100, 0)
        Add_Invoice("A", 2)
        Dim R As New Form_RPT_List
        R.Show()
        Pump(700)
        R.CMD_Report_3.PerformClick()
        Pump()
        Assert.Equal({1.0, 3.0}, Products(R))
    End Sub

    ''' <summary>
    ''' Saves one order for store 1 on the given day, with one line of quantity 2 at 100, amount
    ''' 200. The order's new key comes back through Data_Set's fourth argument.
    ''' </summary>
    Private Shared Sub Add_Sale(ByVal Day As String, ByVal Product As Long)
        Dim O As New SH_Order
        O.Date_SH_Order.Value = Day
        O.Code_Store.Value = 1
        O.Date_Create.Value = Now
        Dim Code As Double
        Assert.True(Public_Data.Data_Set(O, 0, Nothing, Code))
        Dim I As New SH_Order_Items
        I.Code_Order.Value = Code
        I.Code_Product.Value = Product
        I.Quantity.Value = 2
        I.UnitPrice.Value = 100
        I.PriceAmount.Value = 200
        Assert.True(Public_Data.Data_Set(I, 0))
    End Sub

    ''' <summary>
    ''' Values of one column, found by caption, as sorted text joined by commas, so two rows compare
    ''' as "1,2".
    ''' </summary>
    Private Shared Function Column(ByVal R As Form_RPT_List, ByVal Caption As String) As String
        Return String.Join(",", CType(R.MSH.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(D) D(Caption).ToString()).OrderBy(Function(C) C))
    End Function

    <Fact>
    Public Sub The_sales_and_turnover_tabs_report_the_shop_s_sales_and_the_branch_report_keeps_its_dates()
        Add_Product(1, 100, 0)
        Add_Product(2, 100, 0)
        ' The sales fall in month 05 and month 06, so a range over month 05 alone keeps only the
        ' first.
        Add_Sale("1403/05/12", 1)
        Add_Sale("1403/06/12", 2)
        Dim R As New Form_RPT_List
        R.Show()
        Pump(700)
        ' On tab 1, report 2 lists order lines, one per sale, with order keys 1 and 2.
        R.TabControl1.SelectedIndex = 1
        R.CMD_Report_2.PerformClick()
        Pump()
        Assert.Equal("1,2", Column(R, New SH_Order_Items().Code_Order.Caption))
        ' On tab 2, report 1 gives a total-quantity column. Each product sold 2, so the column
        ' reads "2,2".
        R.TabControl1.SelectedIndex = 2
        R.CMD_Report_1.PerformClick()
        Pump()
        Assert.Equal("2,2", Column(R, "مجموع تعداد فروش"))

        ' The branch report opens the sales of its store and its dates.
        Dim B As New Form_RPT_List(1, "1403/05/01", "1403/05/31", Form_RPT_List.E_Report_Type.Order)
        ' Opened with store 1, month 05 and the Order type, the form should list only the sale
        ' dated 1403/05/12.
        B.Show()
        Pump(700)
        Assert.Equal("1403/05/12", Column(B, New SH_Order().Date_SH_Order.Caption))
    End Sub

    <Fact>
    Public Sub A_backup_is_attached_again_when_the_database_is_missing()
        ' One product exists before the backup, so the restored count tells backup data from later
        ' data.
        Add_Product(1, 100, 0)
        Dim Main As New MdiMainForm
        Main.Show()
        Pump()
        ' A cancelled file dialog backs nothing up and tells of no failure.
        On_File_Dialog(Nothing)
        Main.MT_S_Back.PerformClick()
        Pump()
        Assert.Empty(Messages)
        ' The zip sits in the test's folder, so it is removed with that folder in Dispose.
        Dim Zip As String = Path.Combine(Folder, "backup.zip")
        On_File_Dialog(Zip)
        Main.MT_S_Back.PerformClick()
        Pump()
        Assert.Contains("پشتیبانگیری با موفقیت انجام شد", String.Join("|", Messages))
        ' Product 2 is saved after the backup, then the database file is deleted. A count of 1
        ' after attaching therefore proves the data came from the zip.
        Add_Product(2, 100, 0)
        File.Delete(Path.Combine(Folder, "TaxBox.db"))
        On_Dialog(Of ERP.Tools.Form_DataAttach)(
            Sub(D)
                Assert.Equal("TaxBox", D.db_Name.Text)
                D.File_Path.Text = Zip
                D.AcceptButton.PerformClick()
            End Sub)
        ' Data_Check_First shows the attach dialog modally. The handler queued above checks the
        ' proposed name, points it at the zip and accepts.
        Assert.True(Public_Data.Data_Check_First())
        Assert.Equal(1, CInt(Public_Data.Data_Find_Data_PR("SELECT COUNT(*) FROM P_Product", Nothing)))
    End Sub

    <Fact>
    Public Sub A_server_out_of_reach_is_set_right_in_the_connection_dialog_and_tried_again()
        ' The real folder is kept, and the connection is pointed at a folder that does not exist,
        ' so the first check cannot reach the database.
        Dim Server As String = Public_Data.WS_Data.E_Data.db_ServerName
        Public_Data.WS_Data.E_Data.db_ServerName = Path.Combine(Folder, "none")
        On_Dialog(Of ERP.Tools.Form_DataOpen)(
            Sub(D)
                D.db_ServerName.Text = Server
                D.AcceptButton.PerformClick()
            End Sub)
        Assert.True(Public_Data.Data_Check_First())
        ' The setting must hold the folder typed into the dialog, not the unreachable one.
        Assert.Equal(Server, Public_Data.WS_Data.E_Data.db_ServerName)
    End Sub

    <Fact>
    Public Sub A_newer_version_shows_in_the_status_bar_and_its_label_opens_the_update_dialog()
        Dim Version_File As String = Path.Combine(Folder, "TaxBox.version")
        ' Under the test runner My.Application.Info.Version is the runner's: this one is newer than both.
        File.WriteAllText(Version_File, "9.2026.1.46")
        ' Update_Path is shared state. The Finally block resets it so later tests do not read this
        ' file.
        ERP.Tools.Update_Sytetia.Update_Path = Version_File
        Try
            Dim Main As New MdiMainForm
            ' The first check only runs after 10 seconds, hence the pump of 10.5 seconds.
            Main.Show()
            ' The main window checks every 10 seconds.
            Pump(10500)
            Assert.Equal("نسخه جدید TaxBox: 9.2026.1.46", Main.BL_Update.Text)
            ' Said stays Nothing unless the update dialog shows, so the Contains check fails if
            ' the label click opens nothing.
            Dim Said As String = Nothing
            On_Dialog(Of ERP.Tools.Form_Update)(
                Sub(U)
                    Said = String.Join(" ", U.Controls.OfType(Of System.Windows.Forms.Label)().Select(Function(L) L.Text))
                    U.CancelButton.PerformClick()
                End Sub)
            Main.BL_Update.PerformClick()
            Assert.Contains("9.2026.1.46", Said)
            ' Cancelling the update dialog must leave the main window open.
            Assert.True(Main.Visible)
        Finally
            ERP.Tools.Update_Sytetia.Update_Path = Nothing
        End Try
    End Sub

End Class
