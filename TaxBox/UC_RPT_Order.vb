' Turns the order report's filter panel into SQL condition text. Each filter has a check box that
' enables its input controls and decides whether that filter is included. Report_SQL builds
' conditions on the order table and Report_SQL_Items builds conditions on the order-items table,
' so a caller can apply each string to its own table. Each included condition is appended with a
' leading AND, so the caller must join the result onto an existing WHERE clause.
Imports System.Windows.Forms
Imports TaxBox.Z_Models
Imports ERP.Public

Public Class UC_RPT_Order
    Private Sub UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts the document-type filter on index 0, which Report_SQL turns into the condition
        ' that the checkout code IS NULL.
        Noe_Sanad.SelectedIndex = 0 'تسویه نشده
        ' Defaults are applied only when the first date is empty, so a date that is already set is
        ' kept.
        If UC_Date1.Value = "" Then
            UC_Date1.Reset_Date(0.0, -1)
            UC_Date2.Reset_Date(0.0, 0)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves every filter check box, so a new filter must be added both to this
    ''' Handles list and to the branch chain below.
    ''' </summary>
    Private Sub CHB_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_User.CheckedChanged, CHB_Noe_Sanad.CheckedChanged, CHB_Store.CheckedChanged, CHB_Gtin.CheckedChanged, CHB_Discount_Description.CheckedChanged, CHB_UnitPrice.CheckedChanged, CHB_OrderTotal.CheckedChanged, CHB_Quantity.CheckedChanged, CHB_PriceAmount.CheckedChanged, CHB_PaymentCash.CheckedChanged, CHB_PaymentPOS.CheckedChanged, CHB_OrderSubtotal.CheckedChanged, CHB_OrderSubTotalDiscount.CheckedChanged, CHB_OrderDiscount.CheckedChanged, CHB_Mobile.CheckedChanged, CHB_Discount.CheckedChanged, CHB_ExtraDiscount.CheckedChanged, CHB_DiscountCard.CheckedChanged, CHB_Date.CheckedChanged, CHB_Code_Order.CheckedChanged, CHB_Time.CheckedChanged
        ' Late-bound access to sender, so each sender must expose Name and value; a sender that
        ' matches no branch changes nothing.
        Dim t_Name = sender.Name
        If t_Name = CHB_Noe_Sanad.Name Then
            Noe_Sanad.Enabled = sender.value
        ElseIf t_Name = CHB_Gtin.Name Then
            Gtin.Enabled = sender.value
        ElseIf t_Name = CHB_Mobile.Name Then
            Mobile.Enabled = sender.value
        ElseIf t_Name = CHB_User.Name Then
            List_User.Enabled = sender.value
        ElseIf t_Name = CHB_Store.Name Then
            List_Store.Enabled = sender.value
        ElseIf t_Name = CHB_Code_Order.Name Then
            ' Range filters enable both bounds together, so the lower and upper inputs are always
            ' enabled or disabled as a pair.
            Code_Order1.Enabled = sender.value
            Code_Order2.Enabled = sender.value
        ElseIf t_Name = CHB_OrderSubtotal.Name Then
            OrderSubtotal1.Enabled = sender.value
            OrderSubtotal2.Enabled = sender.value
        ElseIf t_Name = CHB_OrderSubTotalDiscount.Name Then
            OrderSubTotalDiscount1.Enabled = sender.value
            OrderSubTotalDiscount2.Enabled = sender.value
        ElseIf t_Name = CHB_OrderDiscount.Name Then
            OrderDiscount1.Enabled = sender.value
            OrderDiscount2.Enabled = sender.value
        ElseIf t_Name = CHB_OrderTotal.Name Then
            OrderTotal1.Enabled = sender.value
            OrderTotal2.Enabled = sender.value
        ElseIf t_Name = CHB_PaymentCash.Name Then
            PaymentCash1.Enabled = sender.value
            PaymentCash2.Enabled = sender.value
        ElseIf t_Name = CHB_PaymentPOS.Name Then
            PaymentPOS1.Enabled = sender.value
            PaymentPOS2.Enabled = sender.value
        ElseIf t_Name = CHB_DiscountCard.Name Then
            DiscountCard1.Enabled = sender.value
            DiscountCard2.Enabled = sender.value
        ElseIf t_Name = CHB_UnitPrice.Name Then
            UnitPrice1.Enabled = sender.value
            UnitPrice2.Enabled = sender.value
        ElseIf t_Name = CHB_Quantity.Name Then
            Quantity1.Enabled = sender.value
            Quantity2.Enabled = sender.value
        ElseIf t_Name = CHB_PriceAmount.Name Then
            PriceAmount1.Enabled = sender.value
            PriceAmount2.Enabled = sender.value
        ElseIf t_Name = CHB_ExtraDiscount.Name Then
            ExtraDiscount1.Enabled = sender.value
            ExtraDiscount2.Enabled = sender.value
        ElseIf t_Name = CHB_Discount.Name Then
            Discount1.Enabled = sender.value
            Discount2.Enabled = sender.value
        ElseIf t_Name = CHB_Discount_Description.Name Then
            Discount_Description.Enabled = sender.value
        ElseIf t_Name = CHB_Date.Name Then
            UC_Date1.Enabled = sender.value
            UC_Date2.Enabled = sender.value
        ElseIf t_Name = CHB_Time.Name Then
            Time_1.Enabled = sender.value
            Time_2.Enabled = sender.value
        End If
    End Sub

    ''' <summary>
    ''' Adds one condition per checked order filter, in a fixed order, and returns Nothing when no
    ''' box is checked because T_Sql is never assigned.
    ''' </summary>
    Public Function Report_SQL() As String
        Dim T_Sql As String = Nothing
        'sql
        Dim Tbl As New Z_Models.SH_Order : Tbl.Z_Name_Table_Dot = Tbl.Z_Name_Table & "."
        With Tbl
            If CHB_Store.Checked Then T_Sql &= .Code_Store.Set_RPT_Param_In(List_Store.Value, Tbl.Z_Name_Table_Dot)
            If CHB_User.Checked Then T_Sql &= .Code_User.Set_RPT_Param_In(List_User.Value, Tbl.Z_Name_Table_Dot)
            If CHB_Gtin.Checked Then T_Sql &= .Description.Set_RPT_Param_Like(Gtin.Value, Tbl.Z_Name_Table_Dot)
            If CHB_Mobile.Checked Then T_Sql &= .Mobile.Set_RPT_Param_Like(Mobile.Value, Tbl.Z_Name_Table_Dot)
            If CHB_Noe_Sanad.Checked Then
                ' Index 0 keeps orders whose checkout code is null, and index 1 keeps orders whose
                ' checkout code is above zero; any other index adds no condition.
                Select Case Noe_Sanad.SelectedIndex
                    Case 0 'تسویه نشده
                        T_Sql &= String.Format(" AND {0} IS Null ", Tbl.Z_Name_Table_Dot & .Code_Checkout.DB_Name())
                    Case 1 'تسویه شده
                        T_Sql &= String.Format(" AND {0} > 0 ", Tbl.Z_Name_Table_Dot & .Code_Checkout.DB_Name())
                End Select
            End If
            ' Range filters pass both control values and " AND " to Set_RPT_Between, which builds
            ' the bounded condition for that column.
            If CHB_Code_Order.Checked Then T_Sql &= .Code_Order.Set_RPT_Between(Code_Order1.Value, Code_Order2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_OrderSubtotal.Checked Then T_Sql &= .OrderSubtotal.Set_RPT_Between(OrderSubtotal1.Value, OrderSubtotal2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_OrderSubTotalDiscount.Checked Then T_Sql &= .OrderSubTotalDiscount.Set_RPT_Between(OrderSubTotalDiscount1.Value, OrderSubTotalDiscount2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_OrderDiscount.Checked Then T_Sql &= .OrderDiscount.Set_RPT_Between(OrderDiscount1.Value, OrderDiscount2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_OrderTotal.Checked Then T_Sql &= .OrderTotal.Set_RPT_Between(OrderTotal1.Value, OrderTotal2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_PaymentCash.Checked Then T_Sql &= .PaymentCash.Set_RPT_Between(PaymentCash1.Value, PaymentCash2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_PaymentPOS.Checked Then T_Sql &= .PaymentPOS.Set_RPT_Between(PaymentPOS1.Value, PaymentPOS2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_DiscountCard.Checked Then T_Sql &= .DiscountCard.Set_RPT_Between(DiscountCard1.Value, DiscountCard2.Value, " AND ", Tbl.Z_Name_Table_Dot)

            ' Unlike the other range filters, the date range is passed only its two values, with
            ' no joiner and no table prefix.
            If CHB_Date.Checked Then T_Sql &= .Date_SH_Order.Set_RPT_Between(UC_Date1.Value, UC_Date2.Value)
            ' Compares only the hour of the creation time, and BETWEEN includes both ends; for
            ' example, 8 and 17 keep orders created from 08:00 through 17:59. The hour values are
            ' written directly into the text.
            If CHB_Time.Checked Then T_Sql &= String.Format(" AND DATEPART(HOUR,{0})  BETWEEN {1} AND {2} ", .Date_Create.DB_Name(), Time_1.Val_Value, Time_2.Val_Value)
        End With
        'sql
        Return T_Sql
    End Function
    ''' <summary>
    ''' Works like Report_SQL but for item-level filters, and it also returns Nothing when none of
    ''' its boxes is checked.
    ''' </summary>
    Public Function Report_SQL_Items() As String
        Dim T_Sql As String = Nothing
        'sql
        Dim Tbl As New Z_Models.SH_Order_Items : Tbl.Z_Name_Table_Dot = Tbl.Z_Name_Table & "."
        With Tbl
            ' A text match on the discount description, in the same way the Gtin filter matches
            ' the order's Description column.
            If CHB_Discount_Description.Checked Then T_Sql &= .Discount_Description.Set_RPT_Param_Like(Discount_Description.Value, Tbl.Z_Name_Table_Dot)
            If CHB_UnitPrice.Checked Then T_Sql &= .UnitPrice.Set_RPT_Between(UnitPrice1.Value, UnitPrice2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_Quantity.Checked Then T_Sql &= .Quantity.Set_RPT_Between(Quantity1.Value, Quantity2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_PriceAmount.Checked Then T_Sql &= .PriceAmount.Set_RPT_Between(PriceAmount1.Value, PriceAmount2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_ExtraDiscount.Checked Then T_Sql &= .ExtraDiscount.Set_RPT_Between(ExtraDiscount1.Value, ExtraDiscount2.Value, " AND ", Tbl.Z_Name_Table_Dot)
            If CHB_Discount.Checked Then T_Sql &= .Discount.Set_RPT_Between(Discount1.Value, Discount2.Value, " AND ", Tbl.Z_Name_Table_Dot)
        End With
        'sql
        Return T_Sql
    End Function

End Class
