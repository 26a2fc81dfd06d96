Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ERP.Public
Imports ERP.Data
Imports TaxBox.Z_Models
Imports ERP.Tools
Imports ERP.WebService
Imports TaxBox.Z_Models.MVC_Classes
Imports System.IO
Imports Newtonsoft.Json
''' <summary>
''' Shows product, sales and product-turnover reports in one Janus grid (MSH) and prints the last
''' report loaded. Selecting a tab stores a report number in CMD_Report_1.Tag and relabels the
''' report buttons. A button click clears the grid layout and dispatches on that number to one SMA_
''' method, which reads SQL filter fragments from the UC_RPT_ filter controls. Each loader sets
''' Noe_Report, Report_Name, Report_Caption and either Filter_SQL or a fresh Data_Table, and
''' CmdPrint_Click reads that shared state later. When opened from a branch report, the constructor
''' arguments and Timer1 preset the order filters and run one report automatically.
''' </summary>
Public Class Form_RPT_List
    Dim Report_Name As String 'نام داخلی گزارشگیر
    ''' <summary>
    ''' Title given to the printed report; for grid-only reports it also becomes the DataTable name
    ''' inside the temporary DataSet built by CmdPrint_Click.
    ''' </summary>
    Dim Report_Caption As String
    '---------------------------Structure
    Dim Noe_Report As Table_Type 'Enum
    '--------------------------- Search
    Dim Filter_SQL As String
    '--------------------------With Export Datatable From Grid
    Dim Data_Table As DataTable = New DataTable
    '--------------------------- Extra
    Dim RS_Code_Store As Long
    ''' <summary>
    ''' Date range copied as-is into UC_RPT_Order1.UC_Date1 and UC_Date2 by Timer1_Tick; they are
    ''' used only when RS_Report_Type is above zero.
    ''' </summary>
    Dim RS_Date_Report_Az As String
    Dim RS_Date_Report_Ta As String
    ''' <summary>
    ''' Zero (also the constructor default, since Nothing becomes 0 for an Integer) means no preset
    ''' report; 1 to 3 match E_Report_Type.
    ''' </summary>
    Dim RS_Report_Type As Integer

    ''' <summary>The report that the branch report (Form_Report_Store) opens: the Timer1 cases.</summary>
    Public Enum E_Report_Type
        ''' <summary>
        ''' Opens the sales tab (Tag 4) and runs the invoice report through CMD_Report_1.
        ''' </summary>
        Order = 1
        ''' <summary>
        ''' Opens the sales tab and runs the invoice-items report through CMD_Report_2.
        ''' </summary>
        Order_Items = 2
        ''' <summary>
        ''' Selects tab 2, whose Tag is 5, so CMD_Report_1 runs the product turnover query SMA_P_Sum
        ''' rather than an in/out stock query.
        ''' </summary>
        In_Out = 3
    End Enum
    ''' <summary>
    ''' Extra item filter appended to the invoice-items filter; MSH_DoubleClick sets it just before
    ''' running that report and resets it to Nothing right after, so other runs stay unfiltered.
    ''' </summary>
    Dim SQL_Option_Click As String
    '--------------------------- 
    Sub New(Optional ByVal RS_Code_Store As Long = 0,
                  Optional ByVal RS_Date_Report_Az As String = Nothing,
                  Optional ByVal RS_Date_Report_Ta As String = Nothing,
                  Optional ByVal RS_Report_Type As Integer = Nothing)
        ' The branch-report arguments are only stored here; nothing is applied until Timer1_Tick,
        ' after the controls exist.
        Me.RS_Code_Store = RS_Code_Store
        Me.RS_Date_Report_Az = RS_Date_Report_Az
        Me.RS_Date_Report_Ta = RS_Date_Report_Ta
        Me.RS_Report_Type = RS_Report_Type
        ' This call is required by the designer.
        InitializeComponent()
        ' Hides the grid's own find box and the BGNT control, because searching on this form goes
        ' through the UC_RPT_ filter controls.
        MSH.Z_Find_Visible = False
        MSH.BGNT.Visible = False
    End Sub
    Private Sub frm_MSH_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Puts keyboard focus on the grid each time the form is activated, so Enter and arrow keys
        ' reach it without a click.
        MSH.Grid.Focus()
    End Sub
 
    Public Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
        Me.Close()
    End Sub
 
    Private Sub Form_RPT_List_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Calls the tab handler directly so CMD_Report_1.Tag and the button captions are set for
        ' the starting tab before any report button can run.
        TabControl1_SelectedIndexChanged(Nothing, Nothing)
        MSH.Grid.Focus()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Turns the timer off first so the preset runs exactly once, even though this handler
        ' starts a query that can take longer than the interval.
        Timer1.Enabled = False
        ' Only an explicit report type fills the order filters; store and date checkboxes are
        ' ticked so the filter control includes those values in its Report_SQL.
        If RS_Report_Type > 0 Then
            Me.UC_RPT_Order1.CHB_Store.Checked = True
            Me.UC_RPT_Order1.CHB_Date.Checked = True
            Me.UC_RPT_Order1.List_Store.Value = RS_Code_Store
            Me.UC_RPT_Order1.UC_Date1.Value = RS_Date_Report_Az
            Me.UC_RPT_Order1.UC_Date2.Value = RS_Date_Report_Ta
        End If
        Select Case RS_Report_Type
            ' With no preset, the default report for the current tab runs first; the tab handler
            ' is then called again to refresh the captions.
            Case 0
                CMD_Report_Click(Me.CMD_Report_1, Nothing)
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
            Case E_Report_Type.Order
                ' The tab handler is also called directly after setting SelectedIndex, so Tag and
                ' captions are correct even if the index already had this value and no change
                ' event fired.
                Me.TabControl1.SelectedIndex = 1
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
                CMD_Report_Click(Me.CMD_Report_1, Nothing)
            Case E_Report_Type.Order_Items
                Me.TabControl1.SelectedIndex = 1
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
                CMD_Report_Click(Me.CMD_Report_2, Nothing)
            Case E_Report_Type.In_Out
                ' Tab 2 maps to Tag 5 (see the handler's table), so this case shows product
                ' turnover for the preset store and dates.
                Me.TabControl1.SelectedIndex = 2
                TabControl1_SelectedIndexChanged(Nothing, Nothing)
                CMD_Report_Click(Me.CMD_Report_1, Nothing)
        End Select
         
    End Sub
    Private Sub MSH_Load(sender As System.Object, e As EventArgs) Handles MSH.Load
    End Sub
    Private Sub DGW_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MSH.KeyDown
        ' Enter on the grid does the same as the Kartex button, which checks for itself whether it
        ' is enabled, visible and has a row to use.
        If e.KeyCode = Keys.Enter Then
            cmdKartex_Click(Me.cmdKartex, Nothing)
        End If
    End Sub
    Private Sub cmdKartex_Click(sender As System.Object, e As EventArgs) Handles cmdKartex.Click
        ' Late-bound checks on the sender: a hidden or disabled button does nothing, so keyboard
        ' and double-click routes stop here too.
        If sender.Enabled = False Or sender.Visible = False Then Exit Sub
        If MSH.RowCount < 1 Then Exit Sub
        ' Takes the first column of the current row as the key value; RowCount below 1 has already
        ' returned, so a current row exists.
        Dim ID_Kartex As Long = MSH.CurrentValue(0)
        Dim _SQL_Product = UC_RPT_Product1.Report_SQL
        ' Branches on the report kind last loaded, since the meaning of column 0 depends on which
        ' SMA_ method filled the grid.
        Select Case Noe_Report
            Case Table_Type._P_PRDCT
            Case Table_Type._SH_ORDR
        End Select
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The designer's three tabs are the products, sales and turnover reports, numbered 0, 4 and 5
        ' below.
        Me.CMD_Report_1.Tag = {0, 4, 5}(Me.TabControl1.SelectedIndex)
        ' Buttons 2 and 3 are hidden first, and each case shows only the ones it uses; for example
        ' tab 1 gives Tag 4, which labels buttons 1 and 2 as invoice and invoice-item reports and
        ' leaves button 3 hidden.
        Me.CMD_Report_2.Visible = False
        Me.CMD_Report_3.Visible = False
        Select Case Me.CMD_Report_1.Tag
            Case 0 'محصول
                Me.CMD_Report_1.Text = "گزارش محصولات"
                Me.CMD_Report_2.Text = "گزارش قیمت شعبه"
                Me.CMD_Report_2.Visible = True
                Me.CMD_Report_3.Text = "گزارش فروش نرفته"
                Me.CMD_Report_3.Visible = True
            Case 1 'گردش کالا
                Me.CMD_Report_1.Text = "گزارش ورود و خروج"
                Me.CMD_Report_2.Text = "گزارش موجودی"
                Me.CMD_Report_2.Visible = True
                Me.CMD_Report_3.Text = "گزارش کلی"
                Me.CMD_Report_3.Visible = True
            Case 2 'ورود و خروج شعبه ای
                Me.CMD_Report_1.Text = "ورود و خروج شعبه"
                Me.CMD_Report_2.Text = "گزارش موجودی"
                Me.CMD_Report_2.Visible = True
                Me.CMD_Report_3.Text = "گزارش تفکیکی"
                Me.CMD_Report_3.Visible = True
            Case 3 'قیمت گذاری
                Me.CMD_Report_1.Text = "گزارش قیمت گذاری"
            Case 4 'فروش کالا
                Me.CMD_Report_1.Text = "گزارش فاکتورها"
                Me.CMD_Report_2.Text = "گزارش اقلام فاکتور"
                Me.CMD_Report_2.Visible = True
            Case 5 'گردش کالا
                Me.CMD_Report_1.Text = "گزارش گردش محصول"
            Case 6 'محصولات فروش نرفته
                Me.CMD_Report_1.Text = "گزارش فروش نرفته"
        End Select

    End Sub
 
    Private Sub CMD_Report_Click(sender As Object, e As EventArgs) Handles CMD_Report_1.Click, CMD_Report_2.Click, CMD_Report_3.Click
        ' Each run reuses the same grid, so grouping, format conditions and columns from the
        ' previous report are cleared before a loader sets up its own columns.
        MSH.Grid.GroupByBoxVisible = True
        MSH.Grid.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.True
        If Me.MSH.Grid.RootTable IsNot Nothing Then
            If Me.MSH.Grid.RootTable.Groups.Count > 0 Then Me.MSH.Grid.RootTable.Groups.Clear()
            If Me.MSH.Grid.RootTable.Columns.Count > 0 Then
                Me.MSH.Grid.RootTable.FormatConditions.Clear()
                Me.MSH.Grid.RootTable.Columns.Clear()
            End If
        End If
        ' Val turns the Object Tag into a number, so the dispatch follows the tab chosen even when
        ' the handler was called directly; buttons are told apart by comparing Name through late
        ' binding.
        Select Case Val(Me.CMD_Report_1.Tag)
            Case 0
                If sender.name = CMD_Report_1.Name Then
                    Me.SMA_P_Product(Me.UC_RPT_Product1.Report_SQL, False)
                End If
                If sender.name = CMD_Report_2.Name Then
                    Me.SMA_Last_Price_List(Me.UC_RPT_Product1.Report_SQL)
                End If
                If sender.name = CMD_Report_3.Name Then
                    Me.SMA_P_Product(Me.UC_RPT_Product1.Report_SQL, True)
                End If
            ' Sales tab: button 1 loads invoices, and any other button loads invoice items, with
            ' the double-click filter appended when one is set.
            Case 4
                If sender.name = CMD_Report_1.Name Then
                    Me.SMA_SH_Order(Me.UC_RPT_Product1.Report_SQL, Me.UC_RPT_Order1.Report_SQL, Me.UC_RPT_Order1.Report_SQL_Items)
                Else
                    Me.SMA_SH_Order_Items(Me.UC_RPT_Product1.Report_SQL, Me.UC_RPT_Order1.Report_SQL, Me.UC_RPT_Order1.Report_SQL_Items + SQL_Option_Click)
                End If
            Case 5
                If sender.name = CMD_Report_1.Name Then
                    ' Turnover takes the product filter, the summary control's filter, its
                    ' color/size and per-store switches, and its store WHERE fragment, in that
                    ' order.
                    Me.SMA_P_Sum(Me.UC_RPT_Product1.Report_SQL, Me.UC_RPT_Sum1.Report_SQL, Me.UC_RPT_Sum1.CHB_Color.Checked, Me.UC_RPT_Sum1.CHB_Store_GRP.Checked, Me.UC_RPT_Sum1.Report_SQL_Store)
                End If
        End Select
    End Sub
    Sub CmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' Nothing to print if the grid is empty.
        If MSH.Rows.Length = 0 Then Exit Sub
        Select Case Noe_Report
            ' These report kinds come from hand-written queries, so the rows already in Data_Table
            ' are handed over in a DataSet; other kinds are rebuilt by the report module from
            ' Noe_Report and Filter_SQL.
            Case Table_Type._SMA_SHOBE, Table_Type._SMA_SUM 'گزارشات غیر استاندارد
                Data_Table.TableName = Report_Caption
                Dim DataSet As New DataSet
                DataSet.Tables.Add(Data_Table)
                MDL_Report.Report_ALL_Form(DataSet, Report_Name, Report_Caption)
                ' The table is detached before the DataSet is disposed, because a DataTable can
                ' belong to only one DataSet and the next print adds the same Data_Table again.
                DataSet.Tables.Remove(Data_Table)
                DataSet.Dispose()
            Case Else
                MDL_Report.Report_ALL_Form(Noe_Report, Report_Name, Report_Caption, 0, Filter_SQL)
        End Select
    End Sub
    Private Sub MSH_DoubleClick(sender As Object, e As EventArgs) Handles MSH.DoubleClick
        Select Case Noe_Report
            Case Table_Type._SH_ORDR
                Dim mA As New SH_Order
                ' Builds an item filter from the clicked invoice row, found by column caption; a
                ' row with order code 120 gives " AND Code_Order = 120".
                SQL_Option_Click = " AND Code_Order = " & MSH.CurrentValue(mA.Code_Order.Caption)
                ' Tag is still 4 for the sales tab, so passing CMD_Report_2 runs the invoice-items
                ' report limited to that invoice.
                CMD_Report_Click(Me.CMD_Report_2, e)
                SQL_Option_Click = Nothing
        End Select
        If cmdKartex.Visible = True Then cmdKartex_Click(cmdKartex, Nothing)
    End Sub
#Region "SMA & SUM Material Classes"
    Sub SMA_P_Product(ByVal SQL_Formula As String, ByVal IS_NP As Boolean)
        ' Sets the report kind before loading so printing uses the standard path with Filter_SQL.
        Noe_Report = Table_Type._P_PRDCT
        Dim mA As New P_Product
        Report_Name = mA.Z_Name_Table & "_Report"
        If Not IS_NP Then
            Report_Caption = "گزارش " & mA.Z_Caption
            Filter_SQL = SQL_Formula
        Else
            Report_Caption = "گزارش " & mA.Z_Caption & " فروش نرفته"
            ' The "not sold" variant keeps only products whose code never appears in
            ' W_Faktor_Items.
            Filter_SQL = SQL_Formula & " AND Code_Product Not in(Select Code_Product From W_Faktor_Items)"
        End If
        ' The product filter is passed unchanged to SMA_Classes, which fills MSH for the P_Product
        ' model.
        Public_SMA.SMA_Classes(MSH, mA, Filter_SQL, Nothing, False, Nothing)
    End Sub
    Sub SMA_SH_Order(ByVal SQL_Product As String, ByVal SQL_Formula As String, ByVal SQL_Formula_Items As String)
        'Group By 
        Noe_Report = Table_Type._SH_ORDR
        Dim mA As New SH_Order
        Report_Name = mA.Z_Name_Table & "_Report"
        Report_Caption = "گزارش " & mA.Z_Caption
        ' Order filter plus a nested subquery: an order is kept only if it has at least one item
        ' matching the item filter whose product matches the product filter. Each fragment is
        ' inserted straight after a condition, so it has to start with a connector such as " AND
        ' ".
        Filter_SQL = SQL_Formula & String.Format(" 
            AND Code_Order   in(Select Code_Order   From SH_Order_Items  Where Code_Order   > 0 {0}
            AND Code_Product in(Select Code_Product From P_Product       Where Code_Product > 0 {1} )) ", SQL_Formula_Items, SQL_Product)
        Dim _sum As New List(Of String)
        ' The store column's upper-case database name is the single entry in the list handed to
        ' SMA_Classes.
        _sum.Add(mA.Code_Store.DB_Name.ToUpper)
        Public_SMA.SMA_Classes(MSH, mA, Filter_SQL, Nothing, False, _sum)
    End Sub
    Sub SMA_SH_Order_Items(ByVal SQL_Product As String, ByVal SQL_Formula As String, ByVal SQL_Formula_Items As String)
        'Group By
        Noe_Report = Table_Type._SH_ORDRITM
        Dim mA As New SH_Order_Items
        Report_Name = mA.Z_Name_Table & "_Report"
        Report_Caption = "گزارش " & mA.Z_Caption
        ' Mirror of the order report: the items are filtered directly, and their parent orders and
        ' products must pass the order and product filters.
        Filter_SQL = SQL_Formula_Items & String.Format(" 
            AND Code_Order   in(Select Code_Order   From SH_Order  Where Code_Order   > 0 {0}) 
            AND Code_Product in(Select Code_Product From P_Product Where Code_Product > 0 {1} )", SQL_Formula, SQL_Product)
        Dim _sub As New List(Of String)
        _sub.Add(mA.Date_F.DB_Name.ToUpper)
        _sub.Add(mA.Name_Category.DB_Name.ToUpper)
        _sub.Add(mA.Code_Store.DB_Name.ToUpper)
        Public_SMA.SMA_Classes(MSH, mA, Filter_SQL, Nothing, False, _sub)
        ' Quantity gets a summed total row in blue on the grid, so grouped rows show total
        ' quantities.
        MSH.Format_Number(mA.Quantity.Caption, "Titr", Janus.Windows.GridEX.AggregateFunction.Sum, Color.Blue)
    End Sub
    Sub SMA_Mojodi(ByVal SQL_Product As String, ByVal SQL_Formula As String, ByVal IS_ColorSize As Boolean, ByVal IS_Center As Boolean)
        Dim TView As String
        ' Only the source view changes with IS_Center; both branches set the same report kind, so
        ' printing uses Data_Table either way.
        If IS_Center Then
            TView = "V_In_Out_Center"
            Noe_Report = Table_Type._SMA_SHOBE
        Else
            TView = "V_In_Out"
            Noe_Report = Table_Type._SMA_SHOBE
        End If
        Report_Name = "Mojodi_Report"
        Report_Caption = "گزارش موجودی"
        ' The optional color and size columns sit before the quantity columns, so the start shifts
        ' by 2: input, output and balance are columns 4-6 without them and 6-8 with them.
        Dim ColorSizeStart As Integer = 2
        If Not IS_ColorSize Then ColorSizeStart = 0
        Data_Table = New DataTable
        ' TView fills every {n} that names the view; the product and formula filters follow the
        ' WHERE condition directly, and the GROUP BY gains color and size only when those columns
        ' are selected, so each selected column stays grouped.
        If Public_Data.Data_Data_PR("SMA_Mojodi", Data_Table, String.Format("Select 
                 {0}.Code_Product as [کد محصول]
                ,Name_Product as [نام محصول]
                ,Name_P_Category as [نام دسته]
                ,Name_P_Brand as [نام برند]
                {1}
                ,Sum(input) as [ورودی]
                ,Sum(Output) as [خروجی]
                ,Sum(input) - Sum(Output) as [مانده]
                ,{2}.Code_Store as [شعبه]
            From {3} Inner Join P_Product ON P_Product.Code_Product = {4}.Code_Product 
            Inner Join P_Category ON P_Product.Code_P_Category = P_Category.Code_P_Category 
            Inner Join P_Brand on P_Product.Code_Brand = P_Brand.Code_P_Brand 
                    Where {5}.Code_Product > 0{6}{7} 
                    Group By {8}.Code_Store,{9}.Code_Product {10},P_Product.Name_Product,Name_P_Category,Name_P_Brand ",
                                                                                             TView,
                                                                                             IIf(IS_ColorSize,
                                                                                                  String.Format(",(Select SN_Color + ':' + Name_P_Color From P_Color Where P_Color.Code_P_Color = {0}.Code_P_Color) as [رنگ],Code_Size as [سایز]", TView), ""),
                                                                                             TView,
                                                                                             TView,
                                                                                             TView,
                                                                                             TView,
                                                                                             SQL_Product,
                                                                                             SQL_Formula,
                                                                                             TView,
                                                                                             TView,
                                                                                             IIf(IS_ColorSize, ",Code_P_Color,Code_Size", "")), Nothing, Nothing) Then
            ' Passes the input, output and balance column indexes to the grid loader, shifted by
            ' ColorSizeStart.
            MSH.Z_L_Data(Data_Table, True, ColorSizeStart + 4, ColorSizeStart + 5, ColorSizeStart + 6)
            ' Rows whose balance column is below zero are shown in maroon.
            MSH.Z_Row_Style(ColorSizeStart + 6, Janus.Windows.GridEX.ConditionOperator.LessThan, 0, 0, ColorSizeStart + 6, Color.Maroon)
        End If
    End Sub
    Sub SMA_P_Sum(ByVal SQL_Product As String,
                  ByVal SQL_Formula As String, ByVal IS_ColorSize As Boolean, ByVal IS_Store As Boolean, ByVal SQL_Where As String)
        Noe_Report = Table_Type._SMA_SUM
        ' Loads the model object for the report kind; this report's rows come from the query
        ' below.
        Dim mA = MVC_MDLS.Load_Class(Noe_Report)
        Report_Name = "Sum_Report"
        Report_Caption = "گزارش گردش محصول"
        Dim ColorSizeStart As Integer = 2
        If Not IS_ColorSize Then ColorSizeStart = 0
        Data_Table = New DataTable
        ' Product and store filters are added to the WHERE clause, and SQL_Formula goes after
        ' HAVING, so it may only test grouped or aggregate values. The per-store and color/size
        ' switches add both the selected columns and their GROUP BY entries.
        If Public_Data.Data_Data_PR("SMA_Mojodi", Data_Table,
                        String.Format("Select 
                SS.Code_Product as [کد محصول]
                ,Name_Product as [نام محصول]
                {0}
                {1}
                ,Sum(Quantity) as [مجموع تعداد فروش]
                ,Min(Date_SH_Order) as [اولین فروش]
                ,Max(Date_SH_Order) as [آخرین فروش]
                ,Min(UnitPrice) as [ارزانترین مبلغ]
                ,Max(UnitPrice) as [گرانترین مبلغ]
                ,Min(Discount) as [کمترین تخفیف]
                ,Max(Discount) as [بیشترین تخفیف]
                ,Min(ExtraDiscount) as [کمترین تخفیف ویژه]
                ,Max(ExtraDiscount) as [بیشترین تخفیف ویژه]
                ,Min(Discount+ExtraDiscount) as [کمترین تخفیف کل]
                ,Max(Discount+ExtraDiscount) as [بیشترین تخفیف کل]
                ,Min(PriceAmount) as [کمترین مبلغ فروش]
                ,Max(PriceAmount) as [بیشترین مبلغ فروش]
                ,Max(PriceAmount) - Min(PriceAmount) as [اختلاف مبلغ]
            From SH_Order S Inner Join SH_Order_Items SS On S.Code_Order = SS.Code_Order 
            Inner Join P_Product On P_Product.Code_Product = SS.Code_Product 
            Where SS.Code_Product > 0 ",
                                       IIf(IS_Store, ",S.Code_Store as [شعبه]", ""),
                                       IIf(IS_ColorSize, ",(Select SN_Color + ':' + Name_P_Color From P_Color Where P_Color.Code_P_Color = SS.Code_P_Color) as [رنگ],Code_Size as [سایز]", "")) & SQL_Product & SQL_Where &
                        String.Format(" 
            Group By SS.Code_Product {0} {1},P_Product.Name_Product Having SS.Code_Product > 0 ", IIf(IS_ColorSize, ",Code_P_Color,Code_Size", ""), IIf(IS_Store, ",S.Code_Store", "")) & SQL_Formula, Nothing, Nothing) Then
            MSH.Z_L_Data(Data_Table, True, "", "", "")
            ' Columns come straight from the query aliases, so number formats are set
            ' automatically rather than by index.
            MSH.Z_Format_Auto()
        End If
    End Sub
    Sub SMA_Last_Price_List(ByVal SQL_Product As String)
        Noe_Report = Table_Type._SMA_SHOBE
        ' In VB, = Nothing is also true for an empty string. A single space replaces both, so the
        ' Replace call below has a string to act on and inserts nothing.
        If SQL_Product = Nothing Then SQL_Product = " "
        Report_Name = "Mojodi_Report"
        Report_Caption = "گزارش قیمت شعبه"
        Data_Table = New DataTable
        ' Dynamic pivot with one column per store. @cols gathers all store codes from S_Store as
        ' bracketed names; for stores 1, 2 and 3 it is "[1],[2],[3]" after STUFF drops the leading
        ' comma. The inner query takes, for each barcode and store, the NewPrice with the latest
        ' DATE_SH_NewPrice; LAST_VALUE covers the whole partition, so the row order inside it does
        ' not matter. The general-price column uses the newest price entry with no store list,
        ' identified by the highest ID_NewPrice, or the product's own Price if there is none.
        If Public_Data.Data_Data_PR("SMA_Last_Price_List", Data_Table,
                        String.Format("
                DECLARE @cols AS NVARCHAR(MAX),@query  AS NVARCHAR(MAX)
                Select @cols = STUFF((SELECT ',' + QUOTENAME(Code_Store) from S_Store group by Code_Store order by Code_Store FOR XML PATH(''), TYPE).value('.', 'NVARCHAR(MAX)'),1,1,'')
                Set @query = N'SELECT Code_Product as [کد محصول],Name_Product as [نام محصول], Gtin AS [بارکد]
                                ,Name_P_Category as [نام دسته], Name_P_Brand as [برند]
                                ,isnull((Select TOP 1 NewPrice FROM SH_NewPrice_Items SS Inner Join SH_NewPrice S On S.Code_NewPrice = SS.Code_NewPrice Where SS.Code_Product=P.Code_Product AND List_Store IS NULL Order By ID_NewPrice DESC),Price) AS [آخرین قیمت عمومی]
                                ,' + @cols + N' from 
                             (
								                Select Distinct P_Product.Code_Product,Name_Product,Gtin,Name_P_Category,Name_P_Brand,List_Store AS Code_Store,Price
                                ,LAST_VALUE(NewPrice) OVER (Partition BY Gtin, List_Store order BY DATE_SH_NewPrice ROWS BETWEEN UNBOUNDED PRECEDING AND UNBOUNDED FOLLOWING) AS LAST_Price 
                                From P_Product 
								                Left Join SH_NewPrice_Items SS On P_Product.Code_Product = SS.Code_Product 
								                Left Join SH_NewPrice S On S.Code_NewPrice = SS.Code_NewPrice
								                Inner Join P_Brand on P_Product.Code_Brand = P_Brand.Code_P_Brand 
								                Inner Join P_Category C ON P_Product.Code_P_Category = C.Code_P_Category
                                Where P_Product.Code_Product > 0 {0}
                            ) x
                            pivot 
                            (
                                MAX(LAST_Price)
                                FOR Code_Store IN (' + @cols + N')
                            ) p '
                exec sp_executesql @query;
                ", SQL_Product.Replace("'", "''")), Nothing, Nothing) Then
            ' Column count depends on the number of stores, so the grid is loaded without fixed
            ' column indexes.
            MSH.Z_L_Data(Data_Table, True, "", "", "")
        End If
    End Sub
    Sub SMA_Mojodi_Shobe(ByVal SQL_Product As String, ByVal SQL_Formula As String, ByVal IS_ColorSize As Boolean)
        ' Same empty-to-space rule as the price list, for both filters, because both are passed
        ' through Replace.
        If SQL_Product = Nothing Then SQL_Product = " "
        If SQL_Formula = Nothing Then SQL_Formula = " "
        Report_Name = "Mojodi_Report_Shobe"
        Report_Caption = "گزارش موجودی تفکیکی"
        Data_Table = New DataTable
        ' The store columns are pivoted from the same @cols list, and each cell is the store's
        ' input minus output. The "total stock" column sums V_In_Out over all stores. Inside the
        ' dynamic string the color separator is written '':'', and both filters have their quotes
        ' doubled, because all of it sits within the N'...' literal.
        If Public_Data.Data_Data_PR("SMA_Mojodi_Shobe", Data_Table, String.Format("
                DECLARE @cols AS NVARCHAR(MAX),@query  AS NVARCHAR(MAX)
                Select @cols = STUFF((SELECT ',' + QUOTENAME(Code_Store) from S_Store group by Code_Store order by Code_Store FOR XML PATH(''), TYPE).value('.', 'NVARCHAR(MAX)'),1,1,'')
                Set @query = N'SELECT Code_Product as [کد محصول],Name_Product as [نام محصول],Gtin AS [بارکد]
				            ,Name_P_Category as [نام دسته], Name_P_Brand as [برند]
				            {0}
                            ,(Select Sum(input) - Sum(Output) FROM V_In_Out XX Where XX.Code_Product=P.Code_Product) AS [موجودی کل]
                            ,' + @cols + N' from 
                            (
				            Select Distinct V_In_Out.Code_Product,Name_Product,Gtin,Name_P_Category,Name_P_Brand,Code_Store {1}
                            ,Sum(input) - Sum(Output) AS LAST_Price
                            From V_In_Out 
				            Inner Join P_Product On P_Product.Code_Product = V_In_Out.Code_Product 
				            Inner Join P_Brand on P_Product.Code_Brand = P_Brand.Code_P_Brand 
				            Inner Join P_Category C ON P_Product.Code_P_Category = C.Code_P_Category
				            Where P_Product.Code_Product > 0 {2} {3}
				            Group By V_In_Out.Code_Product,Name_Product,Gtin,Name_P_Category,Name_P_Brand,Code_Store {4}
                            ) x
                            pivot 
                            (
                                MAX(LAST_Price)
                                FOR Code_Store IN (' + @cols + N')
                            ) p '
                exec sp_executesql @query;
            ", IIf(IS_ColorSize, ",(Select SN_Color + '':'' + Name_P_Color From P_Color Where P_Color.Code_P_Color = P.Code_P_Color) as [رنگ],Code_Size as [سایز]", ""),
                                                           IIf(IS_ColorSize, ",Code_P_Color,Code_Size", ""),
                                                           SQL_Product.Replace("'", "''"),
                                                           SQL_Formula.Replace("'", "''"),
                                                           IIf(IS_ColorSize, ",Code_P_Color,Code_Size", "")), Nothing, Nothing) Then
            ' Column count depends on the stores, so no fixed indexes are passed.
            MSH.Z_L_Data(Data_Table, True, "", "", "")
        End If
    End Sub
    Sub SMA_P_NotSale(ByVal SQL_Product As String, ByVal SQL_Formula As String, ByVal IS_ColorSize As Boolean, ByVal IS_Store As Boolean, ByVal SQL_Where As String)
        ' Uses the same report kind as turnover, so printing takes the Data_Table path with this
        ' report's name and caption.
        Noe_Report = Table_Type._SMA_SUM
        Dim mA = MVC_MDLS.Load_Class(Noe_Report)
        Report_Name = "NotSale"
        Report_Caption = "گزارش محصولات فروش نرفته"
        Dim ColorSizeStart As Integer = 2
        If Not IS_ColorSize Then ColorSizeStart = 0
        Data_Table = New DataTable
        ' Counts warehouse transfers (W_Output) per product as input and matches sale items by
        ' product, color and size, counting a sale only when it was made in the transfer's store.
        ' Output uses 0 where nothing matched, and balance is input minus output, all cast to int.
        If Public_Data.Data_Data_PR("SMA_Mojodi", Data_Table, String.Format("Select 
                WI.Code_Product as [کد محصول]
                ,Name_Product as [نام محصول]
                {0}
                {1}
                ,Min(Date_W_Output) as [اولین ورود]
                ,Max(Date_W_Output) as [آخرین ورود]
                ,cast(Count(W.Code_W_Output) as int) as [تعداد حواله]
                ,cast(Sum(Num_Factor)as int) as [ورودی]
                ,cast(Sum(isnull(SI.Quantity,0)) as int) as [خروجی]
                ,cast(Sum(Num_Factor) - Sum(isnull(SI.Quantity,0)) as int) as [مانده]
                ,Min(S.Date_SH_Order) as [اولین فروش]
                ,Max(S.Date_SH_Order) as [آخرین فروش]
            From W_Output W 
                Inner Join W_Output_Items WI ON W.Code_W_Output = WI.Code_W_Output 
                inner Join P_Product on P_Product.Code_Product = WI.Code_Product 
                left Join SH_Order_Items SI ON WI.Code_Product = SI.Code_Product AND WI.Code_P_Color = SI.Code_P_Color AND  WI.Code_Size = SI.Code_Size 
                Left Join SH_Order S on SI.Code_Order = S.Code_Order AND W.Code_Store = S.Code_Store
                Where wi.Code_Product > 0 ",
                                             IIf(IS_Store, ",W.Code_Store as [شعبه]", ""),
                                             IIf(IS_ColorSize, ",(Select SN_Color + ':' + Name_P_Color From P_Color Where P_Color.Code_P_Color = Wi.Code_P_Color) as [رنگ],Wi.Code_Size as [سایز]", "")) & SQL_Product & SQL_Where &
                        String.Format(" 
            Group BY Wi.Code_Product,Name_Product
                {0} {1}
                Having WI.Code_Product > 0 ", IIf(IS_ColorSize, ",Wi.Code_P_Color,Wi.Code_Size", ""), IIf(IS_Store, ",W.Code_Store", "")) & SQL_Formula, Nothing, Nothing) Then
            MSH.Z_L_Data(Data_Table, True, "", "", "")
            ' Formats are inferred from the result columns, which differ with the store and
            ' color/size switches.
            MSH.Z_Format_Auto()
        End If
    End Sub
#End Region


End Class
