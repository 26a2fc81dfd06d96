' Edits a single tax category record. A nonzero code given to the constructor makes Load fill the
' name, percentage, country and status controls from the model through Public_Data.Data_Get. On
' save, the name is validated before S_Data_Public runs. S_Data builds a fresh model from the
' controls, adds the current user, time and save setting, and passes it with the same code to
' Public_Data.Data_Set.
Imports ERP.Public
Public Class Form_P_TaxCategory
    Public Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        ' xCls_Object is created by its field initializer before this body runs, so its caption is
        ' already available.
        Me.Text = xCls_Object.Z_Caption

    End Sub
    ''' <summary>
    ''' شی اصلی کلاس
    ''' </summary>
    Dim xCls_Object As New TaxBox.Z_Models.P_TaxCategory
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' A zero code, the default, leaves the controls at their designer defaults.
        If Code_Data = 0 Then
            Exit Sub
        End If

        L_Data()
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data
        ' When the read fails, the controls keep their current values.
        If Public_Data.Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then
            Exit Sub
        End If
        Name_P_TaxCategory.Value = xCls_Object.Name_P_TaxCategory.Value_NotNull
        Percentage.Value = xCls_Object.Percentage.Value_NotNull
        Code_Country.Value = xCls_Object.Code_Country.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull

    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Data As New TaxBox.Z_Models.P_TaxCategory
        With xCls_Data
            .Name_P_TaxCategory.Value = Name_P_TaxCategory.Value
            .Percentage.Value = Percentage.Value
            .Code_Country.Value = Code_Country.Value
            .Status.Value = Status.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting

        End With

        ' Result takes the outcome of Data_Set, which also receives ID_IDENTITY from the caller.
        Result = Public_Data.Data_Set(xCls_Data, Code_Data, Nothing, ID_IDENTITY)

    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' The name is the only field checked here; if it fails, nothing is saved.
        If Name_P_TaxCategory.Check_Validate(Nothing) = False Then Exit Sub

        S_Data_Public(IS_Close)

    End Sub
End Class
