Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>Sales invoices (Form_W_Faktor, Form_W_Faktoritems) and warehouse receipts (Form_W_Input).</summary>
Public Class Invoice_Tests
    Inherits Program_Test

    ''' <summary>A product of tax table 1 (10%) in unit 1.</summary>
    Private Shared Sub Add_Product(ByVal Code As Long, ByVal Price As Double, Optional ByVal Gtin As String = Nothing)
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
        Assert.True(Public_Data.Data_Set(P, 0))
    End Sub

    Private Sub Add_Line(ByVal F As Form_W_Faktor, ByVal Product As Long, ByVal Num As Double, ByVal Dis As Double)
        On_Dialog(Of Form_W_Faktoritems)(
            Sub(I)
                I.Code_P_Product.Value = Product
                I.Num_Factor.Value = Num
                I.Price_Dis.Value = Dis
                I.CmdSave.PerformClick()
            End Sub)
        F.TabControl1.SelectedTab = F.TabPage3
        F.Cmd_Add.PerformClick()
        Pump()
    End Sub

    ''' <summary>Makes current the grid's row whose column (by caption) holds Value.</summary>
    Private Shared Sub Go_To(ByVal Grid As ERP.Tools.UC_Grid, ByVal Caption As String, ByVal Value As Double)
        Grid.Value = CType(Grid.DataSource, DataTable).Rows.Cast(Of DataRow)().First(Function(R) Val(R(Caption).ToString()) = Value)(0)
    End Sub

    Private Shared Function Count(ByVal SQL As String) As Integer
        Return CInt(Val(Public_Data.Data_Find_Data_PR(SQL, Nothing)))
    End Function

    <Fact>
    Public Sub An_invoice_with_two_lines_is_saved_and_reopened_with_its_totals()
        Add_Product(1, 1000)
        Add_Product(2, 500)
        Dim F As New Form_W_Faktor
        F.Show()
        Pump()
        Assert.Equal("1", F.SN_Factor.Value.ToString())
        Add_Line(F, 1, 3, 200)
        Add_Line(F, 2, 2, 0)
        Assert.Equal(2, F.MSH.RowCount)
        ' 3 x 1000 - 200 = 2800 with VAT 280, and 2 x 500 = 1000 with VAT 100.
        Assert.Equal(3800.0, F.SUM_AfterDis.Val_Value)
        Assert.Equal(380.0, F.SUM_TaxA.Val_Value)
        Assert.Equal(4180.0, F.SUM_End.Val_Value)
        F.CmdSave.PerformClick()
        Pump()
        Assert.Equal("", String.Join("|", Messages))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM W_Faktor"))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM W_Faktor_Items"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM W_Faktor_Items_TMP"))

        Dim G As New Form_W_Faktor(1)
        G.Show()
        Pump()
        Assert.Equal(2, G.MSH.RowCount)
        Assert.Equal(4180.0, G.SUM_End.Val_Value)
        G.CmdExit.PerformClick()
        Pump()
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
        F.UC_Pic1.Image = New Bitmap(4, 4)
        F.TabControl1.SelectedTab = F.TabPage3
        For Each Line In {({1, 5}), ({2, 7}), ({1, 9})}
            F.Code_Product.Value = Line(0)
            F.Num_Factor.Value = Line(1)
            F.Cmd_Add.PerformClick()
        Next
        Pump()
        Assert.Equal(3, F.MSH.RowCount)
        ' The line of 7 is edited to 4, the line of 9 deleted.
        Go_To(F.MSH, New W_Input_Items().Num_Factor.Caption, 7)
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
        Dim List = Main.TabControl1.TabPages(0).Controls.OfType(Of Form_List)().Single()
        Dim Rows = CType(List.MSH.DataSource, DataTable)
        Dim Stock = New P_Product().GET_P_Inventory.Caption
        Assert.Equal({5, 4}, Rows.Select("", "[" & Rows.Columns(0).ColumnName & "]").Select(Function(R) CInt(R(Stock))))
    End Sub
End Class
