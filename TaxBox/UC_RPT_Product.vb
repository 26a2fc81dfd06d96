Imports TaxBox.Z_Models

Public Class UC_RPT_Product
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Index 0 gives each list a defined value, so Report_SQL reads a selection even when the user
    ''' ticks a box without choosing one.
    ''' </summary>
    Private Sub UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ProductTypeId.SelectedIndex = 0
        InventoryMethod.SelectedIndex = 0
        Status.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' One handler serves every checkbox. It matches sender.Name and copies the checkbox's
    ''' late-bound value into Enabled of the matching input or inputs. The range filters enable both
    ''' ends, such as Price1 and Price2.
    ''' </summary>
    Private Sub CHB_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_ProductTypeId.CheckedChanged, CHB_Name_Product.CheckedChanged, CHB_Gtin.CheckedChanged, CHB_Sku.CheckedChanged, CHB_Code_TaxCategory.CheckedChanged, CHB_Code_P_Category.CheckedChanged, CHB_Code_Product.CheckedChanged, CHB_Price.CheckedChanged, CHB_LastPrice.CheckedChanged, CHB_Status.CheckedChanged, CHB_GET_P_Inventory.CheckedChanged
        Select Case sender.Name
            Case CHB_Sku.Name
                Sku.Enabled = sender.value
            Case CHB_ProductTypeId.Name
                ProductTypeId.Enabled = sender.value
            Case CHB_Name_Product.Name
                Name_Product.Enabled = sender.value
            Case CHB_Gtin.Name
                Gtin.Enabled = sender.value
            Case CHB_Status.Name
                Status.Enabled = sender.value
            Case CHB_Code_TaxCategory.Name
                List_Tax.Enabled = sender.value
            Case CHB_Code_Product.Name
                Code_Product.Enabled = sender.value
            Case CHB_Code_P_Category.Name
                List_Category.Enabled = sender.value
            Case CHB_Price.Name
                Price1.Enabled = sender.value
                Price2.Enabled = sender.value
            Case CHB_LastPrice.Name
                LastPrice1.Enabled = sender.value
                LastPrice2.Enabled = sender.value
            Case CHB_GET_P_Inventory.Name
                GET_P_Inventory1.Enabled = sender.value
                GET_P_Inventory2.Enabled = sender.value
        End Select
    End Sub

    ''' <summary>
    ''' This field is shared across calls, and Report_SQL sets its Z_Name_Table_Dot each time before
    ''' building conditions.
    ''' </summary>
    Dim xCls_Object As New P_Product
    Public Function Report_SQL() As String
        Dim xResult As String = Nothing
        ' The table name plus a dot qualifies each column in the conditions, for example "Tbl."
        ' before Sku.
        xCls_Object.Z_Name_Table_Dot = xCls_Object.Z_Name_Table + "."

        ' Each ticked box appends one condition, and unticked boxes add nothing. With no box
        ' ticked the result is Nothing.
        If CHB_Sku.Checked Then xResult &= xCls_Object.Sku.Set_RPT_Param(Sku.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_ProductTypeId.Checked Then xResult &= xCls_Object.ProductTypeId.Set_RPT_Param(ProductTypeId.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_Name_Product.Checked Then xResult &= xCls_Object.Name_Product.Set_RPT_Param_Like(Name_Product.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_Gtin.Checked Then xResult &= xCls_Object.Gtin.Set_RPT_Param(Gtin.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_Status.Checked Then xResult &= xCls_Object.Status.Set_RPT_Param(Status.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_Code_TaxCategory.Checked Then xResult &= xCls_Object.Code_P_TaxCategory.Set_RPT_Param_In(List_Tax.Value, xCls_Object.Z_Name_Table_Dot)

        If CHB_Code_Product.Checked Then xResult &= xCls_Object.Code_Product.Set_RPT_Param(Code_Product.Value, xCls_Object.Z_Name_Table_Dot)

        ' The chosen category value is placed inside a call to FN_List_Category. The function's
        ' rows become the IN list, so a category also matches whatever that function returns for
        ' it.
        If CHB_Code_P_Category.Checked Then xResult &= xCls_Object.Code_P_Category.Set_RPT_Param_In($"Select Code_P_Category From FN_List_Category({List_Category.Value})", xCls_Object.Z_Name_Table_Dot)

        If CHB_Price.Checked Then xResult &= xCls_Object.Price.Set_RPT_Between(Price1.Value, Price2.Value, " AND ", xCls_Object.Z_Name_Table_Dot)
        ' No prefix is passed here. Instead, any Table_TMP text in the generated range is replaced
        ' by Z_Name_Table.
        If CHB_LastPrice.Checked Then xResult &= xCls_Object.Price.Set_RPT_Between(LastPrice1.Value, LastPrice2.Value, " AND ", Nothing).Replace(xCls_Object.Table_TMP, xCls_Object.Z_Name_Table)

        ' The inventory range is built the same way: no prefix, with Table_TMP swapped for the
        ' table name.
        If CHB_GET_P_Inventory.Checked Then xResult &= xCls_Object.GET_P_Inventory.Set_RPT_Between(GET_P_Inventory1.Value, GET_P_Inventory2.Value, " AND ", Nothing).Replace(xCls_Object.Table_TMP, xCls_Object.Z_Name_Table)

        Return xResult
    End Function

End Class
