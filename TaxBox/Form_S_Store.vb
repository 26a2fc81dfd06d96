' Edits one store record. The constructor receives the record code, where 0 means no existing
' record. On load, L_Data copies the record into the controls. On save, Form_Z_Save validates five
' fields and calls S_Data_Public, and S_Data writes a fresh S_Store built from the controls.
' xCls_Object is shared by loading and saving, and two buttons read a private key file and query
' the tax server.
Imports TaxBox.Z_Models
Imports ERP.Data
Imports ERP.Public.EMVC
Imports TaxCollectData
Public Class Form_S_Store
    ''' <summary>
    ''' Filled by L_Data. S_Data later reads its Code_Picture and calls its SQL_Sarresid_Connect, so
    ''' saving depends on what was loaded.
    ''' </summary>
    Dim xCls_Object As New S_Store


    Public Sub New(Optional Code_Data As Double = 0)
        ' Code_Data is assigned before InitializeComponent, so it is already set when Form_Load
        ' runs.
        Me.Code_Data = Code_Data
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption

    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A zero code means a new record, so the controls keep their defaults and nothing is
        ' fetched.
        If Code_Data = 0 Then
            Exit Sub
        End If
        L_Data()
    End Sub


    Private Sub L_Data() Handles Me.Z_L_Data
        ' Data_Get fills xCls_Object. When it returns False, every control keeps its current
        ' value.
        If Not Data_Get(xCls_Object, Code_Data) Then
            Exit Sub
        End If
        Me.Name_Store.Value = xCls_Object.Name_Store.Value_NotNull()
        Me.TaxID.Value = xCls_Object.TaxID.Value_NotNull()
        Me.Code_Posti.Value = xCls_Object.Code_Posti.Value_NotNull()
        Me.Code_Meli.Value = xCls_Object.Code_Meli.Value_NotNull()
        Me.Code_Eghtesadi.Value = xCls_Object.Code_Eghtesadi.Value_NotNull()
        Me.Code_Shobe.Value = xCls_Object.Code_Shobe.Value_NotNull()

        Me.Name_Rais.Value = xCls_Object.Name_Rais.Value_NotNull()
        Me.Mobile_Store.Value = xCls_Object.Mobile_Store.Value_NotNull()
        Me.Tel1_Store.Value = xCls_Object.Tel1_Store.Value_NotNull()
        Me.Tel2_Store.Value = xCls_Object.Tel2_Store.Value_NotNull()
        Me.Fax_Store.Value = xCls_Object.Fax_Store.Value_NotNull()
        Me.Code_S_City.Value = xCls_Object.Code_S_City.Value_NotNull()
        Me.ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull()
        Me.ADD_Store.Value = xCls_Object.ADD_Store.Value_NotNull()
        Me.Status.Value = xCls_Object.Status.Value_NotNull()
        Me.PrivateKey.Value = xCls_Object.PrivateKey.Value_NotNull()
        Me.TaxServerURL.Value = xCls_Object.TaxServerURL.Value_NotNull()
        Me.Sarresid_DBName.Value = xCls_Object.Sarresid_DBName.Value_NotNull()
        ' The picture is kept apart from the record. Code_Picture is only a key, and
        ' Data_Load_Picture returns the bytes shown in the picture control.
        Me.Picture_Cate.Z_Load_Byte(Data_Load_Picture(xCls_Object.Code_Picture.Value_NotNull()))

    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        ' A new object is used instead of xCls_Object, so the saved record holds only control
        ' values plus the audit fields set below.
        Dim xCls_S_Store As New S_Store


        ' The current image is saved against the previously loaded picture code, and the returned
        ' Long becomes the record's Code_Picture.
        Dim Code_Picture As Long = Data_Save_Picture(Me.Picture_Cate.Value, xCls_Object.Code_Picture.Value_NotNull)
        With xCls_S_Store
            .Name_Store.Value = Me.Name_Store.Value
            .TaxID.Value = Me.TaxID.Value
            .Code_Posti.Value = Me.Code_Posti.Value
            .Code_Meli.Value = Me.Code_Meli.Value
            .Code_Eghtesadi.Value = Me.Code_Eghtesadi.Value
            .Code_Shobe.Value = Me.Code_Shobe.Value
            .Name_Rais.Value = Me.Name_Rais.Value
            .Mobile_Store.Value = Me.Mobile_Store.Value
            .Tel1_Store.Value = Me.Tel1_Store.Value
            .Tel2_Store.Value = Me.Tel2_Store.Value
            .Fax_Store.Value = Me.Fax_Store.Value
            .Code_S_City.Value = Me.Code_S_City.Value
            .ShortDescription.Value = Me.ShortDescription.Value
            .Sarresid_DBName.Value = Me.Sarresid_DBName.Value
            .ADD_Store.Value = Me.ADD_Store.Value
            .TaxServerURL.Value = Me.TaxServerURL.Value
            .PrivateKey.Value = Me.PrivateKey.Value
            .Code_Picture.Value = Code_Picture
            .Status.Value = Me.Status.Value
            .Code_User.Value = E_Users.Code_User
            ' Date_Create and Date_Update are both set to Now on every save.
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With

        ' Data_Set saves under Code_Data and passes ID_IDENTITY along for the resulting identity.
        ' Result is returned to the caller by reference.
        Result = Data_Set(xCls_S_Store, Code_Data, , ID_IDENTITY)
        ' Runs only after a successful save and only when a database name was entered. Each
        ' statement from SQL_Sarresid_Connect is run in list order.
        If Result And Me.Sarresid_DBName.Value <> Nothing Then
            Dim MyStr_SQL = xCls_Object.SQL_Sarresid_Connect(Sarresid_DBName.Value)
            Dim Code_Data_Temp As Double
            For x = 0 To MyStr_SQL.Count - 1
                Dim MyStr = MyStr_SQL.Item(x)
                ' Reset before each statement so no value from the previous call is passed to
                ' Data_Data_PR.
                Code_Data_Temp = 0
                Data_Data_PR(MyStr, , Code_Data_Temp)
            Next

        End If


    End Sub


    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Checks run in this order, and the first failing field stops the save.
        If Not Me.Name_Store.Check_Validate Then Exit Sub
        If Not Me.TaxID.Check_Validate Then Exit Sub
        If Not Me.Code_Meli.Check_Validate Then Exit Sub
        If Not Me.TaxServerURL.Check_Validate Then Exit Sub
        If Not Me.PrivateKey.Check_Validate Then Exit Sub
        S_Data_Public(IS_Close)
    End Sub

    Private Sub cmd_Open_Click(sender As Object, e As EventArgs) Handles cmd_Open.Click
        Dim xFile As New OpenFileDialog
        xFile.CheckFileExists = True
        xFile.CheckPathExists = True
        xFile.Filter = "PrivateKey File(*.Key)|*.KEY|All files (*.*)|*.*"
        xFile.Title = "کلید خصوصی امضاء دیجیتال"
        Dim Rs As DialogResult = xFile.ShowDialog()
        If Rs = Windows.Forms.DialogResult.OK Then
            ' Reads the file line by line and joins the lines without separators, so a multi-line
            ' key becomes one continuous string.
            FileOpen(101, xFile.FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim xStr As String
            xStr = ""
            Do While Not EOF(101)
                xStr = xStr & LineInput(101)
            Loop
            FileClose(101)
            Me.PrivateKey.Value = xStr

        End If
    End Sub

    Private Sub cmd_CCheck_Click(sender As Object, e As EventArgs) Handles cmd_CCheck.Click
        If Not Me.TaxID.Check_Validate Then Exit Sub
        If Not Me.Code_Meli.Check_Validate Then Exit Sub
        If Not Me.TaxServerURL.Check_Validate Then Exit Sub
        If Not Me.PrivateKey.Check_Validate Then Exit Sub
        ' Uses the unsaved values on screen. The connection info from Get_Info_Eco for Code_Meli
        ' is shown in a message box, and nothing is stored.
        Dim xCColl As New Z_TaxCollecting(PrivateKey.Value, TaxServerURL.Value, Me.TaxID.Value)
        PM_MsgBox(xCColl.Get_Info_Eco(Me.Code_Meli.Value))

    End Sub
End Class
