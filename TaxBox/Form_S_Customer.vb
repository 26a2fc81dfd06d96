' Enters and edits customer records through the base form's load and save events. One of three
' constructors picks how the fields are filled: from a stored customer code, from a passed mobile,
' type and name, or from a record looked up by a code. On load, a nonzero Code_Data pulls the
' stored customer into the controls. On save, name and store are checked and the controls are
' copied into a new S_Customer that Public_Data writes, keeping the reported identity for the
' caller.
Imports ERP.Public
Imports ERP.Tools
Imports TaxBox.Z_Models
Imports TaxBox.Z_Models.MVC_Classes

Public Class Form_S_Customer
    ''' <summary>
    ''' Holds the customer read by L_Data; its caption also titles the form.
    ''' </summary>
    Dim xCls_Object As S_Customer = New S_Customer
    ''' <summary>
    ''' Identity reported by the last save; the second constructor copies it out to its caller.
    ''' </summary>
    Dim Code_Data_Result As Double
    Sub New(Optional ByVal Code_Data As Double = 0)

        ' A zero code means a new customer, so Form_Load skips loading.
        Me.Code_Data = Code_Data

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
    End Sub


    Sub New(Mobile As String, CustomerType As Integer, CustomerName As String, ByRef Code_Data_Result As Double)


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Mobile.Value = Mobile
        Me.CustomerType.Value = CustomerType
        Me.CustomerName.Value = CustomerName

        Me.Text = xCls_Object.Z_Caption
        ' The form is shown modally inside the constructor, so the caller's ByRef variable is
        ' written only after the dialog closes with Yes; any other result leaves it unchanged.
        If Me.ShowDialog = Windows.Forms.DialogResult.Yes Then
            Code_Data_Result = Me.Code_Data_Result
        End If

    End Sub

    Sub New(_Code_SF As Long, IS_Import As Boolean)


        ' This call is required by the designer.
        InitializeComponent()

        Dim Cls_Data As New V_Sarresid_Sarfasl
        ' If the lookup fails, the constructor returns with the controls left empty.
        If Public_Data.Data_Get(Cls_Data, _Code_SF, Nothing, Nothing) = False Then Exit Sub

        ' Add any initialization after the InitializeComponent() call.
        Me.CustomerType.Value = Cls_Data.CustomerType.Value_NotNull
        Me.CustomerName.Value = Cls_Data.CustomerName.Value_NotNull
        Me.Mobile.Value = Cls_Data.Mobile.Value_NotNull
        Me.ADD_Customer.Value = Cls_Data.ADD_Customer.Value_NotNull
        Me.PostalCode.Value = Cls_Data.PostalCode.Value_NotNull
        Me.NationalCode.Value = Cls_Data.NationalCode.Value_NotNull
        Me.EconomicalNumber.Value = Cls_Data.EconomicalNumber.Value_NotNull
        Me.Code_SF.Value = Cls_Data.Code_SF.Value_NotNull
        ' City is set to 1 here rather than read from the looked-up record.
        Me.Code_S_City.Value = 1
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs after every constructor; a new customer with no type set starts at the first
        ' type.
        If Me.CustomerType.Value < 0 Then Me.CustomerType.Value = 0
        If Code_Data <> 0 Then
            L_Data()
        End If
    End Sub

    Private Sub L_Data() Handles Me.Z_L_Data

        If Code_Data = 0 Then Exit Sub

        ' On a failed read, the controls keep whatever they already held.
        If Public_Data.Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub

        Me.CustomerType.Value = xCls_Object.CustomerType.Value_NotNull
        Me.CustomerName.Value = xCls_Object.CustomerName.Value_NotNull
        Me.Mobile.Value = xCls_Object.Mobile.Value_NotNull
        Me.Code_S_City.Value = xCls_Object.Code_S_City.Value_NotNull
        Me.ADD_Customer.Value = xCls_Object.ADD_Customer.Value_NotNull
        Me.PostalCode.Value = xCls_Object.PostalCode.Value_NotNull
        Me.NationalCode.Value = xCls_Object.NationalCode.Value_NotNull
        Me.Shobe_CS.Value = xCls_Object.Shobe_CS.Value_NotNull
        Me.EconomicalNumber.Value = xCls_Object.EconomicalNumber.Value_NotNull
        Me.Description.Value = xCls_Object.Description.Value_NotNull
        Me.Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        Me.Code_SF.Value = xCls_Object.Code_SF.Value_NotNull
        Me.Status.Value = xCls_Object.Status.Value_NotNull

    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data

        Dim Clss = New S_Customer
        With Clss
            .CustomerType.Value = Me.CustomerType.Value
            .CustomerName.Value = Me.CustomerName.Value
            .Mobile.Value = Me.Mobile.Value
            .Code_S_City.Value = Me.Code_S_City.Value
            .ADD_Customer.Value = Me.ADD_Customer.Value
            .PostalCode.Value = Me.PostalCode.Value
            .NationalCode.Value = Me.NationalCode.Value
            .Shobe_CS.Value = Me.Shobe_CS.Value
            .EconomicalNumber.Value = Me.EconomicalNumber.Value
            .Description.Value = Me.Description.Value
            .Code_SF.Value = Me.Code_SF.Value
            .Code_Store.Value = Me.Code_Store.Value
            .Status.Value = Me.Status.Value
            ' Every save stamps the current user, sets both creation and update times to Now, and
            ' applies the global save setting.
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting
        End With

        ' Code_Data selects the record to write; Result and ID_IDENTITY return through the ByRef
        ' event arguments.
        Result = Public_Data.Data_Set(Clss, Code_Data, Nothing, ID_IDENTITY)
        Code_Data_Result = ID_IDENTITY

    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Checking stops at the first failing field, so the store is checked only after the name
        ' passes, and nothing is saved unless both pass.
        If Me.CustomerName.Check_Validate(Nothing) = False Then Exit Sub
        If Me.Code_Store.Check_Validate(Nothing) = False Then Exit Sub

        S_Data_Public(IS_Close)
    End Sub

    Private Sub Gender_Z_Keylost(Sender As Object, e As KeyPressEventArgs) Handles CustomerType.Z_Keylost


    End Sub
End Class
