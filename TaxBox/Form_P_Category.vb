''' <summary>
''' Edits one P_Category record. The constructor stores the record code, and on load a nonzero code
''' makes L_Data fetch the record through Public_Data.Data_Get into xCls_Object and copy its fields
''' into the controls. The Z_Save handler validates Name_P_Category and then calls S_Data_Public.
''' The Z_S_Data handler builds a new model from the controls, the current user, timestamps and the
''' save setting, and passes it to Public_Data.Data_Set with Code_Data.
''' </summary>
Public Class Form_P_Category
#Region "Variable"
    ''' <summary>
    ''' Kept for the form's lifetime: it supplies the caption in the constructor and receives the
    ''' loaded record in L_Data.
    ''' </summary>
    Private xCls_Object As New Z_Models.P_Category


#End Region

#Region "Form_Load"
    ''' <summary>
    ''' A code of 0 marks a new record, so Form_Load skips loading.
    ''' </summary>
    Public Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.Code_Data <> 0 Then
            L_Data()
        End If
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        ' When Data_Get returns False, the controls keep their current values.
        If Public_Data.Data_Get(xCls_Object, Me.Code_Data, Nothing, Nothing) = False Then Exit Sub
        ' set data
        Code_Category_Parent.Value = xCls_Object.Code_P_Category.Value_NotNull
        Code_Category_Parent.Value = xCls_Object.Code_Category_Parent.Value_NotNull
        Name_P_Category.Value = xCls_Object.Name_P_Category.Value_NotNull
        Description.Value = xCls_Object.Description.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls As New Z_Models.P_Category
        With xCls
            .Code_P_Category.Value = Code_Category_Parent.Value
            .Code_Category_Parent.Value = Code_Category_Parent.Value
            .Name_P_Category.Value = Name_P_Category.Value
            .Description.Value = Description.Value
            .Status.Value = Status.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            ' Both dates are set to the current time on every save, updates included.
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting
        End With
        ' The Data_Set outcome goes back to the caller through Result.
        Result = Public_Data.Data_Set(xCls, Code_Data, Nothing, ID_IDENTITY)
    End Sub

#End Region

#Region "Save"
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Nothing is written when the name fails validation.
        If Name_P_Category.Check_Validate(Nothing) = False Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub
#End Region

    Private Sub ShowOnMenu_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub
    Private Sub Form_P_Category_Z_Load() Handles Me.Z_Load

    End Sub
End Class
