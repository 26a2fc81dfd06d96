' Edits one cashier record: with a nonzero Code_Data the form fetches that record into the
' controls, and on save it validates the input fields, builds a fresh S_Cashier from the controls
' and writes it through Data_Set. Code_Data picks the record in both directions, and 0 means
' nothing is loaded.
Imports Janus.Windows
Imports Janus.Windows.GridEX
Imports TaxBox.Z_Models
Imports ERP.Public.EMVC
Imports ERP.Tools

Public Class Form_S_Cashier
    Dim xCls_Object As New Z_Models.S_Cashier
    Private Code_Data_Result As Double
    Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With Code_Data 0 the controls stay empty, for a new record.
        If Code_Data = 0 Then Exit Sub
        L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        If Code_Data = 0 Then Exit Sub
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub


        Name_Cashier.Value = xCls_Object.Name_Cashier.Value_NotNull
        Fame_Cashier.Value = xCls_Object.Fame_Cashier.Value_NotNull
        Price_Min.Value = xCls_Object.Price_Min.Value_NotNull
        Price_Max.Value = xCls_Object.Price_Max.Value_NotNull
        Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull

        ' A loaded record's store is locked, so the save writes back the loaded store code.
        Code_Store.Enabled = False
    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim zCls_Object As New S_Cashier
        With zCls_Object


            .Name_Cashier.Value = Name_Cashier.Value
            .Fame_Cashier.Value = Fame_Cashier.Value
            .Price_Min.Value = Price_Min.Value
            .Price_Max.Value = Price_Max.Value
            .Code_Store.Value = Code_Store.Value
            .Status.Value = Status.Value

            .Code_User.Value = E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With

        ' Code_Data picks the target record, and ID_IDENTITY comes back filled and is kept in
        ' Code_Data_Result.
        Result = Data_Set(zCls_Object, Code_Data, Nothing, ID_IDENTITY)

        Code_Data_Result = ID_IDENTITY

    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        If Name_Cashier.Check_Validate(Nothing) = False Then Exit Sub
        If Fame_Cashier.Check_Validate(Nothing) = False Then Exit Sub

        If Code_Store.Check_Validate(Nothing) = False Then Exit Sub


        ' Only name, fame and store are checked, so prices and status are saved unvalidated.
        S_Data_Public(IS_Close)
    End Sub

End Class
