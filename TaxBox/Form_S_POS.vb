''' <summary>
''' Edits one POS record. The constructor takes a record code, where 0 means none. On load, a
''' nonzero code fills the controls from the stored record. On save, three fields are validated
''' before the work passes to S_Data_Public. S_Data builds a new model from the controls and passes
''' the save result and identity back through its ByRef arguments.
''' </summary>
Public Class Form_S_POS
    Dim xCls_Object As New Z_Models.S_POS
    Dim Code_Data_Result As Double
    Public Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        MyBase.Text = xCls_Object.Z_Caption
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero code means there is no stored record, so the controls keep their defaults.
        If Code_Data = 0 Then Exit Sub
        L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        If Code_Data <> 0 Then
            If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = True Then
                Me.Name_POS.Value = xCls_Object.Name_POS.Value_NotNull
                Me.TerminalID.Value = xCls_Object.TerminalID.Value_NotNull
                Me.Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
                Me.Code_Bank.Value = xCls_Object.Code_Bank.Value_NotNull
                Me.Status.Value = xCls_Object.Status.Value_NotNull
                Me.ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
                ' The store stays locked once a record is loaded, so a saved POS cannot be moved
                ' to another store.
                Code_Store.Enabled = False
            End If
        End If

    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim SQL_Build As New Z_Models.S_POS
        With SQL_Build
            .Name_POS.Value = Me.Name_POS.Value
            .TerminalID.Value = Me.TerminalID.Value
            .Code_Store.Value = Me.Code_Store.Value
            .Code_Bank.Value = Me.Code_Bank.Value
            .Status.Value = Me.Status.Value
            .ShortDescription.Value = Me.ShortDescription.Value
            .Code_User.Value = E_Users.Code_User
            ' Creation and update dates both get the same Now, even when Code_Data names an
            ' existing record.
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        Result = Data_Set(SQL_Build, Code_Data, Nothing, ID_IDENTITY)
        ' The identity from Data_Set is also kept in Code_Data_Result.
        Code_Data_Result = ID_IDENTITY
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Checks stop at the first failure, so later fields are not validated and nothing is
        ' saved.
        If Not Me.Name_POS.Check_Validate(Nothing) Then Exit Sub
        If Not Me.TerminalID.Check_Validate(Nothing) Then Exit Sub
        If Not Me.Code_Store.Check_Validate(Nothing) Then Exit Sub

        S_Data_Public(IS_Close)
    End Sub
End Class
