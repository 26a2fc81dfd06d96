' Shows a modal dialog for adding a scanned product, seeded with the caller's barcode and category
' and reporting the outcome back through the same ByRef arguments. Saving runs through
' Form_Z_Save, which validates the category, name and price before calling S_Data_Public. S_Data,
' bound to Z_S_Data, builds a P_Product from the inputs plus fixed defaults and stores it with
' Data_Set. Choosing a category fills the name field from that category's record, and a one-shot
' timer moves focus to the price when a category is already set.
Imports TaxBox.Z_Models
Public Class Form_P_Add_Scan
    Public Sub New(ByRef Barcode As String, ByRef Category_Code As Long)
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        ' Gtin is disabled, so the whole barcode becomes the product code, SKU and GTIN.
        Gtin.Value = Barcode
        Code_P_Category.Value = Category_Code
        ' ShowDialog runs inside the constructor, so the dialog has closed by the time New
        ' returns; a Yes result hands back the possibly changed category, while any other result
        ' clears Barcode so the caller can tell nothing was added.
        If Me.ShowDialog = Windows.Forms.DialogResult.Yes Then
            Category_Code = Code_P_Category.Value
        Else
            Barcode = Nothing
        End If
    End Sub
    Private xCls_Object As New Z_Models.P_Product
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled first so the focus move happens only on the first tick.
        Timer1.Enabled = False
        If Code_P_Category.Value > 0 Then
            Price.Focus()
        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xP_Product As New Z_Models.P_Product
        With xP_Product
            With .Code_Product
                .Value = Gtin.Value
            End With
            With .Name_Product
                .Value = Name_Product.Value
            End With
            With .Sku
                .Value = Gtin.Value
            End With
            With .Gtin
                .Value = Gtin.Value
            End With
            With .Price
                .Value = Price.Value
            End With
            With .Code_P_Category
                .Value = Code_P_Category.Value
            End With
            With .ProductTypeId
                .Value = 0
            End With
            With .Code_P_TaxCategory
                .Value = 1
            End With
            With .StockQuantity
                .Value = 1
            End With
            With .LowStockNum
                .Value = 0
            End With
            With .Status
                .Value = 1
            End With
            With .Code_User
                .Value = E_Users.Code_User
            End With
            With .Date_Create
                .Value = Now()
            End With
            With .Date_Update
                .Value = Now()
            End With
            With .Save_Setting
                .Value = PM_Save_Setting()
            End With
        End With
        ' Result carries Data_Set's return value back to whatever raised Z_S_Data.
        Result = Data_Set(xP_Product, Code_Data, Nothing, ID_IDENTITY)

    End Sub
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' Each check exits on the first failing field, so nothing is saved unless category, name
        ' and price all pass in that order.
        If Code_P_Category.Check_Validate(Nothing) Then
        Else
            Exit Sub
        End If
        If Name_Product.Check_Validate(Nothing) Then
        Else
            Exit Sub
        End If
        If Price.Check_Validate(Nothing) Then
        Else
            Exit Sub
        End If
        S_Data_Public(IS_Close)
    End Sub
    Private Sub Code_P_Category_Z_Change(sender As Object) Handles Code_P_Category.Z_Change
        If Code_P_Category.Value > 0 Then
            Dim xP_Category As New Z_Models.P_Category
            With xP_Category
                Name_Product.Value = Data_Find_Data(xP_Category, Code_P_Category.Value, .Code_P_Category, Nothing, Nothing, Nothing)
            End With
        End If
    End Sub
    Private Sub Cmd_Add_Click(sender As Object, e As EventArgs) Handles Cmd_Add.Click
        ' A zero or negative entry leaves the current price unchanged.
        If Price_Pish.Val_Value > 0 Then
            Price.Value = Price_Pish.Val_Value
        End If
    End Sub
End Class
