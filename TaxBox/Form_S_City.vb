' Edit form for one city record held in an S_City object. The constructor stores a record code,
' and Form_Load fills the controls through L_Data only when that code is nonzero. The Z_Save
' handler validates the name and country before calling S_Data_Public. S_Data, raised through
' Z_S_Data, copies the controls into a new S_City and passes it to Data_Set. Code_Data is the
' shared state that picks the record for both loading and saving.
Imports TaxBox.Z_Models

Public Class Form_S_City


    ' ]---------------------------------------------------------------------------[
    ' |                             Main parameters                               |
    ' ]---------------------------------------------------------------------------[
    Dim xCls_Object As New S_City
    ' ]---------------------------------------------------------------------------[
    ' |  ] Class Form_Load ] Form_Load      ][Form_Load      ][Form_Load         [ |
    Public Sub New(Optional Code_Data As Double = 0)
        ' This call is required by the designer.
        Me.Code_Data = Code_Data
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A zero code loads nothing, so the controls keep their designer defaults.
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub

    ' ]---------------------------------------------------------------------------[
    ' |  ] L_Data         ] L_Data          ] L_Data          ] L_Data          [ |
    Private Sub L_Data() Handles Me.Z_L_Data
        ' When Data_Get fails, the sub returns before any control is changed.
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub
        Name_S_City.Value = xCls_Object.Name_S_City.Value_NotNull
        Name_EN.Value = xCls_Object.Name_EN.Value_NotNull
        ThreeLetterIsoCode.Value = xCls_Object.ThreeLetterIsoCode.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
        ' The form's control is named Code_Country, but the model field it maps to is
        ' Code_S_Country.
        Code_Country.Value = xCls_Object.Code_S_Country.Value_NotNull
    End Sub

    ' ]---------------------------------------------------------------------------[
    ' |  ] S_Data         ] S_Data          ] S_Data          ] S_Data          [ |
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Save As New S_City
        With xCls_Save
            .Name_S_City.Value = Name_S_City.Value
            .Name_EN.Value = Name_EN.Value
            .ThreeLetterIsoCode.Value = ThreeLetterIsoCode.Value
            .Status.Value = Status.Value
            .Code_S_Country.Value = Code_Country.Value
            ' Every save stamps Date_Update with the local clock, and no control on the form shows
            ' this value.
            .Date_Update.Value = Now
        End With
        Result = Data_Set(xCls_Save, Code_Data, Nothing, ID_IDENTITY)

    End Sub

    ' ]---------------------------------------------------------------------------[
    ' |  ] Sub Form_Z_Save   ]Form_Z_Save    ]Form_Z_Save     ]Form_Z_Save    [ |
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Only the name and country are validated here, and the first failure ends the save, so
        ' the country is not checked when the name fails.
        If Name_S_City.Check_Validate(Nothing) = False Then Exit Sub
        If Code_Country.Check_Validate(Nothing) = False Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub
End Class
