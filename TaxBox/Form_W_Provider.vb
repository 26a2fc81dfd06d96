' Edit form for one provider record. The constructor stores the record key, and loading fills the
' controls from the stored record only when that key is nonzero. Saving checks the name, then
' calls S_Data_Public, and S_Data builds a new W_Provider from the controls and writes it with
' Data_Set.
Imports ERP.Public_CLasse
Imports TaxBox.Z_Models

Public Class Form_W_Provider
    Inherits Form_Save

#Region "Declare Classe"
    ''' <summary>
    ''' Holds the record loaded by L_Data; S_Data reads its Date_Create when updating.
    ''' </summary>
    Dim xCls_Object As New W_Provider()
#End Region

#Region "Behavior Form"
    ''' <summary>
    ''' A Code_Data of 0 marks a new record, so Form_Load skips loading.
    ''' </summary>
    Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If Code_Data <> 0 Then L_Data()
    End Sub
#End Region

#Region "ھەمە نۆرجى بۇ فورما"


#Region "Load Data"
    Private Sub L_Data() Handles Me.Z_L_Data
        ' If Data_Get returns False, the controls keep their designer values.
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub

        Name_Provider.Value = xCls_Object.Name_Provider.Value_NotNull
        Status.Value = xCls_Object.Status.Value_NotNull
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        ' The Gender control carries the record's CustomerType.
        Gender.Value = xCls_Object.CustomerType.Value_NotNull
        PostalCode.Value = xCls_Object.PostalCode.Value_NotNull
        NationalCode.Value = xCls_Object.NationalCode.Value_NotNull
        Shobe_CS.Value = xCls_Object.Shobe_CS.Value_NotNull
        EconomicalNumber.Value = xCls_Object.EconomicalNumber.Value_NotNull

    End Sub
#End Region

#Region "Insert On Sql"

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Object As New W_Provider
        With xCls_Object
            .Name_Provider.Value = Name_Provider.Value
            .CustomerType.Value = Gender.Value
            .PostalCode.Value = PostalCode.Value
            .NationalCode.Value = NationalCode.Value
            .Shobe_CS.Value = Shobe_CS.Value
            .EconomicalNumber.Value = EconomicalNumber.Value

            .Status.Value = Status.Value
            .ShortDescription.Value = ShortDescription.Value
            .Code_User.Value = E_Users.Code_User
            ' A new record (code 0) takes the current time, and an update keeps its loaded
            ' creation date.
            .Date_Create.Value = If(Code_Data = 0, Now, Me.xCls_Object.Date_Create.Value)
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        ' Data_Set's outcome and the identity value go back through the ByRef parameters.
        Result = Data_Set(xCls_Object, Code_Data, Nothing, ID_IDENTITY)
    End Sub
#End Region


#Region "Save Data"
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        ' Only the name is validated before saving.
        If Me.Name_Provider.Check_Validate(Nothing) = False Then Exit Sub
        Me.S_Data_Public(IS_Close)

    End Sub

#End Region

#End Region

End Class
