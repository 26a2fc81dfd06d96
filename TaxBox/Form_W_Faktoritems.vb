' Edits one invoice line item held in a temporary table. The constructor picks which optional
' fields are shown and loads an existing row. L_Data copies the stored row into the input
' controls, and S_Data copies the controls into a fresh model and writes it back. Form_Z_Save
' checks the required inputs before calling S_Data_Public. While the user types, the TextChanged
' handlers keep the discounted subtotal, the tax amounts and the line total in step, and choosing
' a product fills in its tax rate, unit and price.
Imports TaxBox.Z_Models
Public Class Form_W_Faktoritems
#Region "DATA"
    ''' <summary>
    ''' Model that L_Data fills; the constructor points it at the temporary table before any read.
    ''' </summary>
    Private xCls_Object As Z_Models.W_Faktor_Items = New Z_Models.W_Faktor_Items
    ''' <summary>
    ''' Receives the identity returned by the last successful write in S_Data.
    ''' </summary>
    Private Code_Data_Result As Double
    ''' <summary>
    ''' Key of the parent record, written into NEWID_Faktor of every saved row.
    ''' </summary>
    Private GUID As Decimal
    ''' <summary>
    ''' Serves as the builder for the tax-rate query when a product is chosen, and as the target of
    ''' the product lookup during save.
    ''' </summary>
    Private P_Product As New Z_Models.P_Product
#End Region
#Region "Load_Event"
    ''' <summary>
    ''' Code_Data of 0 opens an empty item; any other value loads that row. Only Olgo_Type 2 and 7
    ''' change field visibility: 2 shows the currency fields, and 7 also shows the weight and the
    ''' two extra currency prices. Other values keep the designer defaults.
    ''' </summary>
    Public Sub New(ByVal Olgo_Type As Integer, ByVal GUID As Decimal, Code_Data As Double)
        Me.Code_Data = Code_Data
        Me.GUID = GUID
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        Num_Factor.Clear()
        ' Must come before L_Data so the read goes to the temporary table and not the model's
        ' default one.
        xCls_Object.Z_Name_Table = xCls_Object.Z_Name_TMP
        If Code_Data = 0 Then
        Else
            ' Runs after InitializeComponent because it writes into the controls.
            Call L_Data()
        End If
        Select Case Olgo_Type
            Case 2
                Price_Arz.Valid_AND_Visible(True)
                Price_ArzTabdil.Valid_AND_Visible(True)
                Arz_type.Valid_AND_Visible(True)
            Case 7
                Price_Arz.Valid_AND_Visible(True)
                Price_ArzTabdil.Valid_AND_Visible(True)
                Arz_type.Valid_AND_Visible(True)
                Vazn.Valid_AND_Visible(True)
                Price_ArzSSRV.Valid_AND_Visible(True)
                Price_ArzSSCV.Valid_AND_Visible(True)
        End Select
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Also raised by the base form. It returns quietly when there is no code or the read fails, so
    ''' the controls keep their current values. Value_NotNull is used so a null column still gives
    ''' each control a value.
    ''' </summary>
    Private Sub L_Data() Handles MyBase.Z_L_Data
        If Code_Data = 0 Then
            Exit Sub
        End If
        If Data_Get(Me.xCls_Object, Code_Data, Nothing, Nothing) = False Then
            Exit Sub
        End If
        Code_P_Product.Value = xCls_Object.Code_Product.Value_NotNull
        Code_P_MeasurementUnits.Value = xCls_Object.Code_P_MeasurementUnits.Value_NotNull
        Num_Factor.Value = xCls_Object.Num_Factor.Value_NotNull
        Price.Value = xCls_Object.Price.Value_NotNull

        Price_Dis.Value = xCls_Object.Price_Dis.Value_NotNull
        Tax_Rate.Value = xCls_Object.Tax_Rate.Value_NotNull
        Tax_Price.Value = xCls_Object.Tax_Price.Value_NotNull
        SUM_Price.Value = xCls_Object.SUM_Price.Value_NotNull
        Price_Arz.Value = xCls_Object.Price_Arz.Value_NotNull
        Price_ArzTabdil.Value = xCls_Object.Price_ArzTabdil.Value_NotNull
        Arz_type.Value = xCls_Object.Arz_type.Value_NotNull
        Vazn.Value = xCls_Object.Vazn.Value_NotNull
        Price_ArzSSRV.Value = xCls_Object.Price_ArzSSRV.Value_NotNull
        Price_ArzSSCV.Value = xCls_Object.Price_ArzSSCV.Value_NotNull

        Tax_Type_Other1.Value = xCls_Object.Tax_Type_Other1.Value_NotNull
        Tax_Rate_Other1.Value = xCls_Object.Tax_Rate_Other1.Value_NotNull
        Tax_Price_Other1.Value = xCls_Object.Tax_Price_Other1.Value_NotNull
        Tax_Type_Other2.Value = xCls_Object.Tax_Type_Other2.Value_NotNull
        Tax_Rate_Other2.Value = xCls_Object.Tax_Rate_Other2.Value_NotNull
        Tax_Price_Other2.Value = xCls_Object.Tax_Price_Other2.Value_NotNull

        Price_Ojrat.Value = xCls_Object.Price_Ojrat.Value_NotNull
        Price_Sod.Value = xCls_Object.Price_Sod.Value_NotNull
        Price_Hagh.Value = xCls_Object.Price_Hagh.Value_NotNull
        Price_Ojrat_SUM.Value = xCls_Object.Price_Ojrat_SUM.Value_NotNull
        PeymanCode.Value = xCls_Object.PeymanCode.Value_NotNull

    End Sub

#End Region

    ''' <summary>
    ''' Builds a new model instead of reusing xCls_Object, so only the current control values are
    ''' written. Data_Set fills ID_IDENTITY by reference, and Result tells the caller whether the
    ''' write succeeded.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim xCls As New Z_Models.W_Faktor_Items
        xCls.Z_Name_Table = xCls.Z_Name_TMP
        With xCls
            .NEWID_Faktor.Value = GUID
            .Code_W_Faktor.Value = Me.Code_Data
            .Code_Product.Value = Code_P_Product.Value
            .Code_P_MeasurementUnits.Value = Code_P_MeasurementUnits.Value
            .Num_Factor.Value = Num_Factor.Value
            .Price.Value = Price.Value

            .Price_Dis.Value = Price_Dis.Value
            .Tax_Rate.Value = Tax_Rate.Value
            .Tax_Price.Value = Tax_Price.Value
            .SUM_Price.Value = SUM_Price.Value
            .Price_Arz.Value = Price_Arz.Value
            .Price_ArzTabdil.Value = Price_ArzTabdil.Value
            .Arz_type.Value = Arz_type.Value
            .Vazn.Value = Vazn.Value
            .Price_ArzSSRV.Value = Price_ArzSSRV.Value
            .Price_ArzSSCV.Value = Price_ArzSSCV.Value

            .Tax_Type_Other1.Value = Tax_Type_Other1.Value
            .Tax_Rate_Other1.Value = Tax_Rate_Other1.Value
            .Tax_Price_Other1.Value = Tax_Price_Other1.Value
            .Tax_Type_Other2.Value = Tax_Type_Other2.Value
            .Tax_Rate_Other2.Value = Tax_Rate_Other2.Value
            .Tax_Price_Other2.Value = Tax_Price_Other2.Value

            .Price_Ojrat.Value = Price_Ojrat.Value
            .Price_Sod.Value = Price_Sod.Value
            .Price_Hagh.Value = Price_Hagh.Value
            .Price_Ojrat_SUM.Value = Price_Ojrat_SUM.Value
            .PeymanCode.Value = PeymanCode.Value


        End With
        Result = Data_Set(xCls, Code_Data, Nothing, ID_IDENTITY)
        Me.Code_Data_Result = ID_IDENTITY

        ' A Yes dialog result lets the opener know a row was saved; a failed write leaves
        ' DialogResult unchanged.
        If Result Then Me.DialogResult = DialogResult.Yes
    End Sub

    ''' <summary>
    ''' Validation stops at the first failing control, in this order: product, quantity, price,
    ''' unit.
    ''' </summary>
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles MyBase.Z_Save
        If Code_P_Product.Check_Validate(Nothing) = False Then Exit Sub
        If Me.Num_Factor.Check_Validate(Nothing) = False Then Exit Sub
        If Me.Price.Check_Validate(Nothing) = False Then Exit Sub
        If Code_P_MeasurementUnits.Check_Validate(Nothing) = False Then Exit Sub
        If Data_Get(P_Product, Code_P_Product.Value, Nothing, Nothing) Then
            If P_Product Is Nothing Then Exit Sub


        End If
        Call S_Data_Public(IS_Close)
    End Sub


    ''' <summary>
    ''' Defaults the quantity to 1 when leaving the product field with a zero quantity, so the line
    ''' total is not zero.
    ''' </summary>
    Private Sub Code_Product_Z_Keylost(Sender As Object, e As KeyPressEventArgs) Handles Code_P_Product.Z_Keylost
        If Num_Factor.Val_Value = 0 Then Me.Num_Factor.Value = 1
    End Sub

    Private Sub Code_P_Product_Z_Change(sender As Object) Handles Code_P_Product.Z_Change
        If Code_P_Product.Value = 0 Then
            Tax_Rate.Clear()
        Else
            Dim Values As New List(Of Object)
            ' The query returns the tax rate as its main value. Any extra columns come back in
            ' Values: the first holds the unit code and the second the price.
            Tax_Rate.Value = Val(Data_Find_Data_PR(P_Product.SQL_Tax_Rate(Code_P_Product.Value), Nothing, Values))
            If Values.Count > 0 Then Code_P_MeasurementUnits.Value = Val(Values(0))
            If Values.Count > 1 Then Price.Value = Val(Values(1))
        End If
    End Sub
    ''' <summary>
    ''' در صورت تغییر تعداد یا مبلغ تخفیف
    ''' </summary>
    Private Sub Price_TextChanged(Sender As Object, e As EventArgs) Handles Price.TextChanged, Num_Factor.TextChanged, Price_Dis.TextChanged, Tax_Rate.TextChanged, Tax_Price_Other1.TextChanged, Tax_Rate_Other1.TextChanged, Tax_Rate_Other2.TextChanged, Tax_Price_Other2.TextChanged
        ' Subtotal is quantity times unit price minus discount. For example, 3 × 1000 − 500 =
        ' 2500.
        Dim Sum_Fac As Double = (Num_Factor.Val_Value * Price.Val_Value) - Price_Dis.Val_Value
        Dim Tax_P As Double = Sum_Fac / 100.0 * Tax_Rate.Val_Value
        If Tax_P > 0 Then

            ' Keeps only the text before the first dot, which drops the fraction of a positive
            ' main tax. For example, 2500 at a rate of 9.5 gives 237.5, and it becomes 237. The
            ' two other taxes are not cut this way.
            Tax_P = Split(Tax_P & ".", ".")(0)
        End If
        Dim Tax_Other1 As Double = Sum_Fac / 100.0 * Tax_Rate_Other1.Val_Value
        Dim Tax_Other2 As Double = Sum_Fac / 100.0 * Tax_Rate_Other2.Val_Value
        Tax_Price_Other1.Value = Tax_Other1
        Tax_Price_Other2.Value = Tax_Other2
        Tax_Price.Value = Tax_P
        ' Line total is the subtotal plus all three taxes. For example, 2500 + 237 + 0 + 0 = 2737.
        SUM_Price.Value = (Sum_Fac) + Tax_P + Tax_Other1 + Tax_Other2
    End Sub

    Private Sub Ojrat_TextChanged(Sender As Object, e As EventArgs) Handles Price_Hagh.TextChanged, Price_Sod.TextChanged, Price_Ojrat.TextChanged
        ' Plain sum of the three amounts, with no tax or discount applied.
        Price_Ojrat_SUM.Value = Price_Ojrat.Val_Value + Price_Sod.Val_Value + Price_Hagh.Val_Value
    End Sub

    ''' <summary>
    ''' Tax_Rate_Other1.TextChanged is also handled by Price_TextChanged, so both handlers run on
    ''' each change. This one copies the rate value as it stands into the price control.
    ''' </summary>
    Private Sub Tax_Rate_Other1_TextChanged(Sender As Object, e As EventArgs) Handles Tax_Rate_Other1.TextChanged
        Tax_Price_Other1.Value = Tax_Rate_Other1.Val_Value
    End Sub

    ''' <summary>
    ''' Same pairing for the second extra tax: Price_TextChanged also handles this event, and this
    ''' handler copies the raw rate into Tax_Price_Other2.
    ''' </summary>
    Private Sub Tax_Rate_Other2_TextChanged(Sender As Object, e As EventArgs) Handles Tax_Rate_Other2.TextChanged
        Tax_Price_Other2.Value = Tax_Rate_Other2.Val_Value
    End Sub
End Class
