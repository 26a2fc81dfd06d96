' Edits one measurement unit record: when Code_Data is nonzero, loading reads it into xCls_Object
' and copies its fields into the controls. Saving validates the name control, then calls
' S_Data_Public; S_Data builds a fresh model from the controls and passes it with Code_Data to
' Data_Set.
Imports ERP.Public.EMVC
Imports ERP.Tools
Imports ERP.Data.Od_SQL
Imports System.Windows.Forms
Imports ERP.Public
Public Class Form_P_MeasurementUnits
    Inherits Form_Save
    Dim xCls_Object As Z_Models.P_MeasurementUnits = New Z_Models.P_MeasurementUnits()
    Public Sub New(Optional ByVal Code_Data As Double = 0)
        MyBase.New()
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Zero is the default, so no record is read and the controls keep their initial values.
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub
    Private Sub L_Data() Handles MyBase.Z_L_Data
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = True Then
            Name_P_TaxCategory.Value = xCls_Object.Name_P_MeasurementUnits.Value_NotNull()
            Percentage.Value = xCls_Object.SN_MU.Value_NotNull()
            OldCode.Value = xCls_Object.OldCode.Value_NotNull
            Status.Value = xCls_Object.Status.Value_NotNull
        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim Xcls As New Z_Models.P_MeasurementUnits()
        With Xcls
            .Name_P_MeasurementUnits.Value = Name_P_TaxCategory.Value
            ' The Percentage control carries SN_MU, matching how L_Data fills it.
            .SN_MU.Value = Percentage.Value
            .OldCode.Value = OldCode.Value
            .Status.Value = Status.Value
            .Code_User.Value = E_Users.Code_User()
            ' Both timestamps get the current time whether or not Code_Data is zero.
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        Result = Data_Set(Xcls, Code_Data, Nothing, ID_IDENTITY)
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' A failed name check ends the save before S_Data_Public is called.
        If Name_P_TaxCategory.Check_Validate(Nothing) = False Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub
End Class
