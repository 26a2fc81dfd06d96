' Edits a single product record on a save form, keyed by Code_Data, where zero means a new
' product. On load, L_Data either fills the controls from the stored record or the form gets
' defaults for a new one. Saving runs Form_Z_Save, which checks the required fields before calling
' S_Data_Public. S_Data handles Z_S_Data by copying the controls into a fresh model and writing it
' with Data_Set.
Imports TaxCollect
Imports TaxCollect.Pub
Imports ERP.Tools

Public Class Form_P_Product
    Inherits TaxBox.Form_Save
    ''' <summary>
    ''' Supplies the caption and serves as the buffer L_Data reads the stored record into.
    ''' </summary>
    Dim xCls_Object As New Z_Models.P_Product
    Public Sub New(Optional ByVal Code_Data As Double = 0)
        ' Set before InitializeComponent so Form_Load and L_Data see the key.
        Me.Code_Data = Code_Data

        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub


    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An existing key loads its data and skips the new-record defaults.
        If Code_Data <> 0 Then
            Call L_Data()
            Exit Sub
        End If
        Me.Code_Product.Value = Data_Max(xCls_Object)
        Me.ProductTypeId.SelectedIndex = 0
        Me.Code_P_TaxCategory.Value = 1
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        If Code_Data = 0 Then Exit Sub
        ' When Data_Get fails, the controls keep whatever values they already had.
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub
        Me.Code_Product.Value = xCls_Object.Code_Product.Value_NotNull
        Me.ProductTypeId.Value = xCls_Object.ProductTypeId.Value_NotNull
        Me.Name_Product.Value = xCls_Object.Name_Product.Value_NotNull
        Me.Sku.Value = xCls_Object.Sku.Value_NotNull
        Me.Gtin.Value = xCls_Object.Gtin.Value_NotNull
        Me.Price.Value = xCls_Object.Price.Value_NotNull
        Me.Code_SR.Value = xCls_Object.Code_SR.Value_NotNull
        Me.Code_P_TaxCategory.Value = xCls_Object.Code_P_TaxCategory.Value_NotNull
        Me.Code_P_MeasurementUnits.Value = xCls_Object.Code_P_MeasurementUnits.Value_NotNull
        Me.Code_P_Category.Value = xCls_Object.Code_P_Category.Value_NotNull
        Me.StockQuantity.Value = xCls_Object.StockQuantity.Value_NotNull
        Me.LowStockNum.Value = xCls_Object.LowStockNum.Value_NotNull
        Me.Status.Value = xCls_Object.Status.Value_NotNull
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        ' Audit fields come from the current user and Now, so Date_Create is also set to Now on an
        ' edit.
        Dim xP_Product As New Z_Models.P_Product
        With xP_Product
            .Code_Product.Value = Me.Code_Product.Value
            .ProductTypeId.Value = Me.ProductTypeId.Value
            .Name_Product.Value = Me.Name_Product.Value
            .Sku.Value = Me.Sku.Value
            .Gtin.Value = Me.Gtin.Value
            .Price.Value = Me.Price.Value
            .Code_SR.Value = Me.Code_SR.Value
            .Code_P_TaxCategory.Value = Me.Code_P_TaxCategory.Value
            .Code_P_MeasurementUnits.Value = Me.Code_P_MeasurementUnits.Value
            .Code_P_Category.Value = Me.Code_P_Category.Value
            .StockQuantity.Value = Me.StockQuantity.Value
            .LowStockNum.Value = Me.LowStockNum.Value


            .Status.Value = Me.Status.Value

            .Code_User.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting
        End With
        ' Code_Data picks the record to write; ID_IDENTITY is passed by reference to Data_Set.
        Result = Data_Set(xP_Product, Code_Data, Nothing, ID_IDENTITY)
    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' The checks stop at the first failing field in this order, and nothing is saved.
        If Not Me.Name_Product.Check_Validate(Nothing) Then Exit Sub
        If Not Me.Code_P_Category.Check_Validate(Nothing) Then Exit Sub
        If Not Me.Code_P_TaxCategory.Check_Validate(Nothing) Then Exit Sub
        If Not Me.Code_P_MeasurementUnits.Check_Validate(Nothing) Then Exit Sub
        Call S_Data_Public(IS_Close)
    End Sub


End Class
