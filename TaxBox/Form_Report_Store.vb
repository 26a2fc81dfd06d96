' Builds and shows a per-store sales summary from SH_Order, grouped by day, month or year, and
' opens detail lists for the selected row. The constructor sets defaults. The report button and
' the period combo both validate the enabled filters and then call SMA. SMA sends the date
' parameters and the SQL text from V_Report_Store to Public_Data.Data_Data_PR, then loads and
' colours the grid. The menu handler reads the hidden store code (column 0) and the date key
' (column 2) from the current row, widens that key into a date range, and opens a matching detail
' form.
Imports ERP
Imports ERP.Tools
Imports ERP.Data
Imports TaxBox.Z_Models.MVC_Classes

Public Class Form_Report_Store

    ''' <summary>
    ''' محل معرفی فرم گزارش روزانه شعبات
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.BackColor = My.Settings.Form_BackColor
        '-------------------------------------------
        '---< Set List Setting >-----------------------
        UC_Date1.Reset_Date(0, 0)
        UC_Date2.Reset_Date(0, 0)
        '---< Set Grid Setting >-----------------------
        MSH.BGNT.Visible = False
        MSH.TOPCOUNT.Visible = False

        ' Checking the date box raises CheckedChanged, which enables both date pickers. It comes
        ' before setting the period index, so any report triggered by the index change already
        ' uses the date filter.
        CHB_Date.Checked = True
        ' If this changes the index, SelectedIndexChanged fires and runs the report through
        ' CmdReport_Click. The form can therefore arrive already filled, in daily mode.
        CB_Baze.SelectedIndex = 0
        MSH.Z_Resize_Auto(1)

    End Sub
    ''' <summary>
    ''' Focus moves to the grid only when it has rows, so arrow keys work at once. Activated repeats
    ''' this each time the form regains focus.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If MSH.RowCount > 0 Then
            MSH.Grid.Focus()
            MSH.Grid.Select()
        End If
    End Sub

    ''' <summary>
    ''' The grid's own Z_SMA event reruns the query directly, skipping the input checks done in
    ''' CmdReport_Click.
    ''' </summary>
    Private Sub MSH_Z_SMA() Handles MSH.Z_SMA
        SMA()
    End Sub

    Private Sub frm_MSH_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If MSH.RowCount > 0 Then
            MSH.Grid.Focus()
            MSH.Grid.Select()
        End If
    End Sub
    Private Sub CHB_Date_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_Date.CheckedChanged
        UC_Date1.Enabled = CHB_Date.Checked
        UC_Date2.Enabled = CHB_Date.Checked
    End Sub


    Private Sub CHB_Store_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_Store.CheckedChanged
        List_Store.Enabled = CHB_Store.Checked
    End Sub

    ''' <summary>
    ''' Only the enabled filters are validated. The first failed check returns without querying, so
    ''' the grid keeps its previous contents.
    ''' </summary>
    Private Sub CmdReport_Click(sender As Object, e As EventArgs) Handles cmdReport.Click
        If CHB_Date.Checked = True Then
            If Not UC_Date1.Check_Validate(Nothing) Then Exit Sub
            If Not UC_Date2.Check_Validate(Nothing) Then Exit Sub
        End If
        If CHB_Store.Checked = True Then
            If Not List_Store.Check_Validate(Nothing) Then Exit Sub
        End If
        SMA()
    End Sub

    ''' <summary>
    ''' Changing the period (day, month or year) rebuilds the report at once through the same
    ''' validation path as the button.
    ''' </summary>
    Private Sub CB_Baze_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Baze.SelectedIndexChanged
        CmdReport_Click(cmdReport, Nothing)
    End Sub

    Private Sub SMA()
        Dim P As New ERP.Data.Data_ParametrCollection
        ' Both dates are always passed, because every correlated subquery in V_Report_Store
        ' filters on @Date1 and @Date2 whether or not the date box is checked. As VarChar values,
        ' the Between tests compare text, so dates must share one fixed-width form.
        P.Add("@Date1", SqlDbType.VarChar, UC_Date1.Value, False, 0)
        P.Add("@Date2", SqlDbType.VarChar, UC_Date2.Value, False, 0)

        Dim DT As New DataTable
        ' V_Report_Store is evaluated here to produce the SQL text. If the call fails, the method
        ' stops and the grid is left unchanged.
        If Not Public_Data.Data_Data_PR("SMA_V_Report_Store", DT, V_Report_Store, P, Nothing) Then Exit Sub
        '---< Set Grid Setting >-----------------------
        MSH.Z_L_Data(DT, True, "3,4,25,28,29,31,32,26,27", "6,7,8,9,13,15,16,18,19,23,33,34", "5,10,11,12,14,17,20,21,22,24,35")

        ' The first argument and the column index are the N: numbers from the SQL column comments.
        ' Column 23, the POS difference, is tested with Equal against 0, while the other listed
        ' columns use NotEqual.
        MSH.Z_Row_Style(15, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 15, Color.Maroon, Nothing)
        MSH.Z_Row_Style(16, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 16, Color.Maroon, Nothing)
        MSH.Z_Row_Style(23, Janus.Windows.GridEX.ConditionOperator.Equal, 0, 0, 23, Color.Maroon, Nothing)
        MSH.Z_Row_Style(25, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 25, Color.Maroon, Nothing)
        MSH.Z_Row_Style(26, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 26, Color.Maroon, Nothing)
        MSH.Z_Row_Style(27, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 27, Color.Maroon, Nothing)
        MSH.Z_Row_Style(28, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 28, Color.Maroon, Nothing)
        MSH.Z_Row_Style(29, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 29, Color.Maroon, Nothing)
        MSH.Z_Row_Style(30, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 30, Color.Maroon, Nothing)
        MSH.Z_Row_Style(31, Janus.Windows.GridEX.ConditionOperator.NotEqual, 0, 0, 31, Color.Maroon, Nothing)
        ' Column 0 holds the store code. It is hidden but still read by the menu handler through
        ' CurrentValue(0).
        MSH.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' W starts as Nothing. If neither filter is on it stays Nothing and String.Format puts an
    ''' empty string at {0}, leaving only "S.Code_Store &gt; 0" in the WHERE clause.
    ''' </summary>
    Private Function V_Report_Store() As String
        Dim W As String = Nothing
        If CHB_Date.Checked Then
            W &= " AND Date_SH_Order Between @Date1 AND @Date2 "
        End If
        If CHB_Store.Checked Then
            ' The store list is not inserted as typed. Store_Codes reduces it to a comma list of
            ' integers.
            W &= String.Format(" AND S.Code_Store in({0})", Store_Codes(List_Store.Value))
        End If


        ' SH_Order rows are grouped by store and by the date key Left(date,@L). Each extra column
        ' is a correlated subquery on another table, matched to the same store and the same date
        ' key and limited to @Date1..@Date2. Subqueries with no matching rows give NULL, except
        ' columns 23 and 35, where ISNULL turns missing sums into 0 before subtracting. Column 35
        ' is the order total minus returned quantity times PriceAmount. @L is a text placeholder,
        ' not a SQL parameter, and is replaced below.
        Dim S = String.Format(" Select 
 S.Code_Store -- N:0
,SS.Name_Store AS [شعبه] -- N:1
,Left(S.Date_SH_Order,@L) AS [تاریخ] -- N:2

,COUNT(S.Code_Order) AS [تعداد فاکتور] -- N:3
,(SELECT SUM(T.Quantity) FROM SH_Order_Items T INNER JOIN SH_Order TT ON T.Code_Order =TT.Code_Order WHERE Left(S.Date_SH_Order,@L) = Left(TT.Date_SH_Order,@L) AND TT.Date_SH_Order Between @Date1 AND @Date2 AND S.Code_Store = TT.Code_Store) AS [تعداد اقلام فروش] -- N:4
,SUM(S.OrderSubtotal) AS [جمع اقلام فاکتور] -- N:5
,(SELECT SUM((T.UnitPrice / 100) * T.Discount) FROM SH_Order_Items T INNER JOIN SH_Order TT ON T.Code_Order =TT.Code_Order WHERE Left(S.Date_SH_Order,@L) = Left(TT.Date_SH_Order,@L) AND TT.Date_SH_Order Between @Date1 AND @Date2 AND S.Code_Store = TT.Code_Store) AS [تخفیف کالا] -- N:6
,(SELECT COUNT(T.ExtraDiscount) FROM SH_Order_Items T INNER JOIN SH_Order TT ON T.Code_Order =TT.Code_Order WHERE ExtraDiscount > 0 AND Left(S.Date_SH_Order,@L) = Left(TT.Date_SH_Order,@L) AND TT.Date_SH_Order Between @Date1 AND @Date2  AND S.Code_Store = TT.Code_Store) AS [تخفیف ویژه] -- N:7
,SUM(S.OrderDiscount) AS [تخفیف] -- N:8
,SUM(S.OrderTax) AS [مالیات] -- N:9
,SUM(S.OrderTotal) AS [مبلغ قابل پرداخت] -- N:10
,SUM(S.PaymentCash) AS [پرداخت نقد] -- N:11
,SUM(S.PaymentPOS) AS [پرداخت POS] -- N:12
,SUM(S.DiscountCard) AS [کارت تخفیف/بن] -- N:13

,(SELECT SUM(C.Price_Cash)   FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:نقدی] -- N:14
,(SELECT SUM(C.Price_Ezafe)  FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:اضافه] -- N:15
,(SELECT SUM(C.Price_Kasr)   FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:کسری] -- N:16
,(SELECT SUM(C.Price_Naghd)  FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:مبلغ صندوق] -- N:17
,(SELECT SUM(C.Price_Other)  FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:سایر] -- N:18
,(SELECT SUM(C.Price_Return) FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:برگشتی] -- N:19
,(SELECT SUM(C.Price_SUM)    FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:کل] -- N:20
,(SELECT SUM(C.Price_POS)    FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [بستن صندوق:POS] -- N:21

,(SELECT SUM(P.Price) FROM SH_Payment_Pos P WHERE Left(S.Date_SH_Order,@L) = Left(P.Date_SH_Payment_Pos,@L) AND P.Date_SH_Payment_Pos Between @Date1 AND @Date2  AND S.Code_Store = P.Code_Store) AS [جمع POS] -- N:22
,(SELECT ISNULL(SUM(P.Price),0) FROM SH_Payment_Pos P WHERE Left(S.Date_SH_Order,@L) = Left(P.Date_SH_Payment_Pos,@L) AND P.Date_SH_Payment_Pos Between @Date1 AND @Date2  AND S.Code_Store = P.Code_Store) -(SELECT ISNULL(SUM(C.Price_POS),0)    FROM SH_Checkout C WHERE Left(S.Date_SH_Order,@L) = Left(C.Date_SH_Checkout,@L) AND C.Date_SH_Checkout Between @Date1 AND @Date2  AND S.Code_Store = C.Code_Store) AS [اختلاف POS] -- N:23


,(SELECT SUM(D.Price_Cash) FROM SH_DepositBank D WHERE Left(S.Date_SH_Order,@L) = Left(D.Date_SH_DepositBank,@L) AND D.Date_SH_DepositBank Between @Date1 AND @Date2  AND S.Code_Store = D.Code_Store) AS [مبلغ واریز به بانک] -- N:24

,(SELECT COUNT(B.Code_Balance) FROM SH_Balance B WHERE Left(S.Date_SH_Order,@L) = Left(B.Date_SH_Balance,@L) AND B.Date_SH_Balance Between @Date1 AND @Date2  AND S.Code_Store = B.Code_Store) AS [کسر و اضافات:تعداد] -- N:25
,(SELECT SUM(B.Quantity) FROM SH_Balance B WHERE IS_Negativ = 1 AND Left(S.Date_SH_Order,@L) = Left(B.Date_SH_Balance,@L) AND B.Date_SH_Balance Between @Date1 AND @Date2  AND S.Code_Store = B.Code_Store) AS [کسر و اضافات:کسر]-- N:26
,(SELECT SUM(B.Quantity) FROM SH_Balance B WHERE IS_Negativ = 0 AND Left(S.Date_SH_Order,@L) = Left(B.Date_SH_Balance,@L) AND B.Date_SH_Balance Between @Date1 AND @Date2  AND S.Code_Store = B.Code_Store) AS [کسر و اضافات:اضافه] -- N:27

,(SELECT SUM(F.Quantity) FROM SH_Order_Faulty F WHERE Left(S.Date_SH_Order,@L) = Left(F.Date_SH_Order_Faulty,@L) AND F.Date_SH_Order_Faulty Between @Date1 AND @Date2  AND S.Code_Store = F.Code_Store) AS [تعداد تخفیف معیوبی] -- N:28
,(SELECT SUM(R.Quantity) FROM SH_Order_Return R WHERE Left(S.Date_SH_Order,@L) = Left(R.Date_SH_Order_Return,@L) AND R.Date_SH_Order_Return Between @Date1 AND @Date2  AND S.Code_Store = R.Code_Store) AS [تعداد مرجوعی] -- N:29
,(SELECT SUM(R.Quantity * RI.PriceAmount) FROM SH_Order_Return R Inner Join SH_Order_Items RI ON R.ID_Order = RI.ID_Order WHERE Left(S.Date_SH_Order,@L) = Left(R.Date_SH_Order_Return,@L) AND R.Date_SH_Order_Return Between @Date1 AND @Date2  AND S.Code_Store = R.Code_Store) AS [مبلغ مرجوعی] -- N:30

,(SELECT SUM(RWI.Num_Factor) FROM W_Return RW INNER JOIN W_Return_Items RWI ON RW.Code_W_Return =RWI.Code_W_Return WHERE Left(S.Date_SH_Order,@L) = Left(RW.Date_W_Return,@L) AND RW.Date_W_Return Between @Date1 AND @Date2  AND S.Code_Store = RW.Code_Store) AS [تعداد برگشت به تهران] -- N:31
,(SELECT SUM(II.Num_Factor) FROM W_Output I INNER JOIN W_Output_Items II ON I.Code_W_Output =II.Code_W_Output WHERE Left(S.Date_SH_Order,@L) = Left(I.Date_W_Output,@L) AND I.Date_W_Output Between @Date1 AND @Date2  AND S.Code_Store = I.Code_Store) AS [تعداد حواله ورود] -- N:32

,(SELECT SUM(F.Quantity * SHF.PriceAmount) FROM SH_Order_Faulty F Inner Join SH_Order_Items SHF ON F.ID_Order = SHF.ID_Order WHERE Left(S.Date_SH_Order,@L) = Left(F.Date_SH_Order_Faulty,@L) AND F.Date_SH_Order_Faulty Between @Date1 AND @Date2  AND S.Code_Store = F.Code_Store) AS [مبلغ معیوبی] -- N:33
,(SELECT SUM((T.UnitPrice / 100) * T.ExtraDiscount) FROM SH_Order_Items T INNER JOIN SH_Order TT ON T.Code_Order =TT.Code_Order WHERE ExtraDiscount > 0 AND Left(S.Date_SH_Order,@L) = Left(TT.Date_SH_Order,@L) AND TT.Date_SH_Order Between @Date1 AND @Date2  AND S.Code_Store = TT.Code_Store) AS [مبلغ معیوبی فاکتور] -- N:34


,SUM(S.OrderTotal)-(SELECT isnull(SUM(R.Quantity * RI.PriceAmount),0) FROM SH_Order_Return R Inner Join SH_Order_Items RI ON R.ID_Order = RI.ID_Order WHERE Left(S.Date_SH_Order,@L) = Left(R.Date_SH_Order_Return,@L) AND R.Date_SH_Order_Return Between @Date1 AND @Date2  AND S.Code_Store = R.Code_Store) AS [فروش خالص] -- N:35

From SH_Order S
    INNER JOIN S_Store SS ON S.Code_Store = SS.Code_Store
    WHERE S.Code_Store > 0 {0}
    Group By Left(S.Date_SH_Order,@L),S.Code_Store,SS.Name_Store
    ORDER BY [تاریخ]  DESC 
", W)
        ' The placeholder @L is replaced as text. Case 0 deletes ",@L)" and "Left(", so
        ' "Left(S.Date_SH_Order,@L)" becomes "S.Date_SH_Order" and rows group by full date. Case 1
        ' keeps 7 characters (year and month of a yyyy/mm/dd value), and case 2 keeps 4 (year).
        ' @Date1 and @Date2 do not contain "@L", so they survive. Any other index leaves @L in the
        ' SQL.
        Select Case CB_Baze.SelectedIndex
            Case 0
                S = S.Replace(",@L)", "").Replace("Left(", "")
            Case 1
                ' The integer 7 is converted to the string "7" for Replace, giving Left(x,7).
                S = S.Replace("@L", 7)
            Case 2
                S = S.Replace("@L", 4)
        End Select

        Return S
    End Function

    ''' <summary>
    ''' The value's text is split on commas, and each piece is trimmed of spaces and single quotes
    ''' and kept only if it parses as an integer under the invariant culture. For example, " '12',
    ''' 007 ,abc" gives "12,7". A Nothing value converts to an empty string, its single empty piece
    ''' fails to parse, and the result is empty.
    ''' </summary>
    Private Shared Function Store_Codes(Value As Object) As String
        Dim Codes As New System.Collections.Generic.List(Of String)
        For Each Item As String In Convert.ToString(Value).Split(","c)
            Dim Code As Long
            If Long.TryParse(Item.Trim().Trim("'"c).Trim(), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, Code) Then
                Codes.Add(Code.ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(",", Codes)
    End Function

#Region "TMI_Click"
    ''' <summary>
    ''' محل کلیک گزارشات
    ''' </summary>
    Private Sub TMI_Order_Click(sender As Object, e As EventArgs) Handles TMI_Order.Click, TMI_In_Out.Click, TMI_CheckOut.Click, TMI_Order_Items.Click, TMI_POS.Click, TMI_Balance.Click, TMI_DepositeBank.Click, TMI_Return.Click, TMI_Order_Changhe.Click
        '-------------------------------------------------------------------------
        If sender.Enabled = False Or MSH.RowCount < 1 Then Exit Sub
        ' Val reads the hidden store code from column 0. Text that is not numeric yields 0.
        Dim Code_Store As Long = Val(MSH.CurrentValue(0))
        '-------------------------------------------------------------------------
        Dim DF As String = MSH.CurrentValue(2)
        ' Column 2 is the grouping key, so its length shows the period chosen when the report ran.
        ' DF and DT start as the same value.
        Dim DT As String = MSH.CurrentValue(2)
        ' A 7-character month key such as "yyyy/mm" becomes "yyyy/mm/01".."yyyy/mm/31". The range
        ' covers the whole month because the columns compare as text.
        If Len(DF) = 7 Then
            DF = DF & "/01"
            DT = DT & "/31"
        End If
        ' A 4-character year key becomes "yyyy/01/01".."yyyy/12/29". A full 10-character daily key
        ' matches neither branch, so the range is that single day.
        If Len(DF) = 4 Then
            DF = DF & "/01/01"
            DT = DT & "/12/29"
        End If
        ' Single quotes are doubled because DF and DT are placed inside quoted SQL literals in the
        ' Form_List filters below.
        DF = Replace(DF, "'", "''")
        DT = Replace(DT, "'", "''")
        ' One handler serves nine menu items and dispatches on the sender's Name. The three
        ' Form_RPT_List reports receive the store code and the range directly. The other six open
        ' Form_List on the matching table with an " AND ..." filter on that table's store and date
        ' columns.
        Select Case sender.Name
            Case TMI_Order.Name
                MdiMainForm.Form_Load(New Form_RPT_List(Code_Store, DF, DT, Form_RPT_List.E_Report_Type.Order))
            Case TMI_Order_Items.Name
                MdiMainForm.Form_Load(New Form_RPT_List(Code_Store, DF, DT, Form_RPT_List.E_Report_Type.Order_Items))
            Case TMI_In_Out.Name
                MdiMainForm.Form_Load(New Form_RPT_List(Code_Store, DF, DT, Form_RPT_List.E_Report_Type.In_Out))
            Case TMI_CheckOut.Name
                ' The filter text is built by interpolation. Code_Store is a Long, and DF/DT were
                ' quote-escaped above.
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_Checkout, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_Checkout Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
            Case TMI_POS.Name
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_Payment_Pos, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_Payment_Pos Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
            Case TMI_Balance.Name
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_Balance, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_Balance Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
            Case TMI_DepositeBank.Name
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_DepositBank, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_DepositBank Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
            Case TMI_Return.Name
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_Order_Return, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_Order_Return Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
            Case TMI_Order_Changhe.Name
                MdiMainForm.Form_Load(New Form_List(Table_Type.SH_Order_Change, False, 0, $" AND Code_Store = {Code_Store } AND Date_SH_Order_Change Between '{DF}' AND '{DT}'", 0, True, False, Nothing, Nothing))
        End Select
    End Sub
#End Region

End Class
