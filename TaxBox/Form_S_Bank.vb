Imports ERP.Public

Public Class Form_S_Bank
    ''' <summary>
    ''' Code_Data selects the bank record to edit; left at Nothing it is zero, so the form opens
    ''' empty and both loaders skip reading.
    ''' </summary>
    Public Sub New(Optional Code_Data#=Nothing)
        Me.Code_Data = Code_Data

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Text = xCls_Object.Z_Caption

    End Sub


    ''' <summary>
    ''' Field initializers run before the constructor body, so this model already exists when its
    ''' caption is copied to Me.Text.
    ''' </summary>
    Private xCls_Object As New Z_Models.S_Bank
    Private Code_Data_Result#

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Code_Data = Nothing Then Return
        L_Data()
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        If Code_Data = Nothing Then Return
        ' Data_Get fills xCls_Object; if it returns False the controls keep their current values.
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Return

        SN_Bank.Value = xCls_Object.SN_Bank.Value_NotNull
        Name_Bank.Value = xCls_Object.Name_Bank.Value_NotNull
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull

        ' Once an existing record is shown, its store code is locked against editing.
        Code_Store.Enabled = False
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY#, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim MDL As New Z_Models.S_Bank
        With MDL
            .SN_Bank.Value = SN_Bank.Value
            .Name_Bank.Value = Name_Bank.Value
            .ShortDescription.Value = ShortDescription.Value
            .Code_Store.Value = Code_Store.Value
            .Status.Value = Status.Value
            ' The current user and the time are stamped here rather than taken from controls.
            .Code_User.Value = E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        ' Data_Set receives the new identity through ID_IDENTITY, which is kept in
        ' Code_Data_Result.
        Result = Data_Set(MDL, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Only these two fields are checked, and a failure stops the save before S_Data_Public
        ' runs.
        If Not SN_Bank.Check_Validate(Nothing) Then Return
        If Not Name_Bank.Check_Validate(Nothing) Then Return


        S_Data_Public(IS_Close)
    End Sub
End Class
