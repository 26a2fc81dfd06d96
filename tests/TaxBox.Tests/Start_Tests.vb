Imports TaxBox

Public Class Start_Tests
    Inherits Program_Test

    <Fact>
    Public Sub The_administrator_signs_in_and_the_product_list_opens_in_a_tab()
        Dim Main As New MdiMainForm
        Main.Show()
        Pump()
        Main.MT_P_Product.PerformClick()
        Pump()
        Assert.Equal(1, Main.TabControl1.TabPages.Count)
    End Sub
End Class
