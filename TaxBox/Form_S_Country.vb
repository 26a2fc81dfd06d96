' Edits a single country record. The constructor keeps the record key and sets the caption from
' the model. Loading fills the fields from the stored record when a key was given. Saving requires
' a valid name, then hands off to the base form's save routine, and the stored record is written
' from the current field values.
Imports ERP.Tools
Imports TaxBox.Z_Models
Public Class Form_S_Country
    Inherits Form_Save
    Sub New(Optional Code_Data As [Double] = 0)

        MyBase.New()
        ' A key of zero means a new record, so the load step reads nothing.
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub
    Private xCls_Object As New S_Country()
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub

    Private Sub L_Data() Handles MyBase.Z_L_Data
        ' If the read fails, the method exits and the fields keep whatever they held.
        If Not Public_Data.Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub
        Me.Name_S_Country.Value = xCls_Object.Name_S_Country.Value_NotNull()
        Me.Name_EN.Value = xCls_Object.Name_EN.Value_NotNull()
        Me.TwoLetterIsoCode.Value = xCls_Object.TwoLetterIsoCode.Value_NotNull()
        Me.ThreeLetterIsoCode.Value = xCls_Object.ThreeLetterIsoCode.Value_NotNull()
        Me.NumericIsoCode.Value = xCls_Object.NumericIsoCode.Value_NotNull()
        Me.Status.Value = xCls_Object.Status.Value_NotNull()
    End Sub
    ''' <summary>
    ''' Builds a new object rather than reusing the loaded one, stamps it with the current time, and
    ''' reports Data_Set's outcome back through Result.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim xrCls_Object As New S_Country
        With xrCls_Object
            .Name_S_Country.Value = Me.Name_S_Country.Value
            .Name_EN.Value = Me.Name_EN.Value
            .TwoLetterIsoCode.Value = Me.TwoLetterIsoCode.Value
            .ThreeLetterIsoCode.Value = Me.ThreeLetterIsoCode.Value
            .NumericIsoCode.Value = Me.NumericIsoCode.Value
            .Status.Value = Me.Status.Value
            .Date_Update.Value = Now
        End With
        Result = Public_Data.Data_Set(xrCls_Object, Code_Data, Nothing, ID_IDENTITY)
    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles MyBase.Z_Save
        ' An invalid name stops the save before anything is written.
        If Not Me.Name_S_Country.Check_Validate(Nothing) Then Exit Sub
        Me.S_Data_Public(IS_Close)
    End Sub

End Class
