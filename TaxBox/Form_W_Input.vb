' Edits one W_Input record and its item lines. Items are staged in a temporary table keyed by the
' form's GU_ID. On load, the existing items are copied into that table. Add, edit, delete and
' import all act on the staged rows. Saving writes the header, stamps its code onto the staged
' rows and copies them back. Closing clears the staged rows.
Imports ERP.Data

Public Class Form_W_Input
    Private xCls_Object As New Z_Models.W_Input
    Private xCls_Obj_Items As New Z_Models.W_Input_Items
    ''' <summary>
    ''' Item row currently being edited; 0 means the next Add inserts a new row instead of updating
    ''' one.
    ''' </summary>
    Private ID_Data As Double
    Public GU_ID As String
    Public ID_IDENTITY As Double

    Sub New(Optional Code_Data As Double = 0)
        Me.Code_Data = Code_Data

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
        ' A fresh key for a new record; L_Data replaces it with the stored key when an existing
        ' record is opened.
        GU_ID = Public_Main.Get_GUID(100)
        Num_Factor.Clear()
        Price.Clear()
        Date_W_Input.Reset_Date(0, 0)
        DateClearance.Reset_Date(0, 0)
    End Sub
    Private Sub Form_W_Input_Closing(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim xNewID As String = xCls_Object.NEWID_Faktor.DB_Name
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xNewID, xCls_Object.NEWID_Faktor.Type, Nothing)
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' L_Data must run before the temp copy below, because it changes GU_ID, and the staged
        ' rows must carry the record's stored key.
        If Code_Data <> 0 Then L_Data()
        Dim xList = New Data_ParametrCollection
        xCls_Obj_Items.Code_W_Input.Set_Param(xList, Code_Data, False)
        ' Clears any leftover staged rows under this key before copying the saved items in, so
        ' rows are not duplicated.
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
        Data_TMP_Insert(xCls_Obj_Items, xCls_Object.NEWID_Faktor.DB_Name, GU_ID, xList, xCls_Obj_Items.Code_W_Input.DB_Name_Param(" Where ", " = "))
        ' From here on, every Data_Get, Data_Set, Data_Delete and SMA call on xCls_Obj_Items
        ' targets the temporary table, not the real one.
        xCls_Obj_Items.Z_Name_Table = xCls_Obj_Items.Z_Name_TMP
        Call SMA()
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        Date_W_Input.Value = xCls_Object.Date_W_Input.Value_NotNull
        Code_Factor.Value = xCls_Object.Code_Factor.Value_NotNull
        DateClearance.Value = xCls_Object.DateClearance.Value_NotNull
        CodeClearance.Value = xCls_Object.CodeClearance.Value_NotNull
        Code_Provider.Value = xCls_Object.Code_Provider.Value_NotNull
        Code_User_Transferee.Value = xCls_Object.Code_User_Transferee.Value_NotNull
        GU_ID = xCls_Object.NEWID_Faktor.Value.ToString.ToUpper
        Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        UC_Pic1.Z_Load_Byte(Data_Load_Picture(xCls_Object.Code_Picture.Value_NotNull))
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim xCls_Data As New Z_Models.W_Input
        ' The picture is saved first, with the previous picture code passed in, so its code can be
        ' stored in the header below.
        Dim xCode_Picture As Long = Data_Save_Picture(UC_Pic1.Value, xCls_Object.Code_Picture.Value_NotNull, Nothing, Nothing, Nothing, Nothing)
        With xCls_Data
            .ShortDescription.Value = ShortDescription.Value
            .Code_Picture.Value = xCode_Picture
            .Date_W_Input.Value = Date_W_Input.Value
            .Code_Factor.Value = Code_Factor.Value
            .DateClearance.Value = DateClearance.Value
            .CodeClearance.Value = CodeClearance.Value
            .Code_Provider.Value = Code_Provider.Value
            .Code_User_Transferee.Value = Code_User_Transferee.Value
            .NEWID_Faktor.Value = GU_ID
            .Status.Value = 1
            .Code_Store.Value = Code_Store.Value
            .Code_User.Value = E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        If Data_Set(xCls_Data, Code_Data, Nothing, ID_IDENTITY) Then
            Dim xCls_Item As New Z_Models.W_Input_Items
            ' A new header returns its identity here. When that is 0, the record already existed
            ' and keeps Code_Data.
            Dim xCode_W_Input As Double = ID_IDENTITY
            Dim xList As New Data_ParametrCollection
            If xCode_W_Input = 0 Then xCode_W_Input = Code_Data
            xCls_Obj_Items.NEWID_Faktor.Set_Param(xList, GU_ID, False)
            xCls_Obj_Items.Code_W_Input.Set_Param(xList, xCode_W_Input, False)
            ' Staged items added to a new record were stored with Code_W_Input = 0 (Code_Data).
            ' This update gives them the real header code before they are copied to the permanent
            ' table.
            If Data_TMP_Update(xCls_Obj_Items, xCls_Obj_Items.Code_W_Input.DB_Name, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" Where ", " = "), xList) Then
                If Data_TMP_Save(xCls_Obj_Items, xCls_Item, Code_Data, xCls_Obj_Items.Code_W_Input.DB_Name, xList, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")) = True Then
                    Result = True
                    Exit Sub
                End If
            End If
        End If
        ' Reached if any of the header save, the stamp update or the copy fails; Result is True
        ' only when all three succeed.
        Result = False
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        If Not Code_Factor.Check_Validate(Nothing) Then Return
        If Not Code_Provider.Check_Validate(Nothing) Then Return
        S_Data_Public(IS_Close)
    End Sub
    Private Sub Delete_Items(sender As Object, e As EventArgs) Handles TMI_Delete.Click
        If MSH.RowCount < 1 Then Return
        ' Only rows whose first column holds a positive id are deleted. Once deleted, the grid is
        ' reloaded.
        If MSH.CurrentValue(0) > 0 Then
            If Data_Delete(xCls_Obj_Items, Val(MSH.CurrentDataRow(0))) = True Then SMA()
        End If
    End Sub
    Private Sub Cmd_Add_Click(sender As Object, e As EventArgs) Handles Cmd_Add.Click
        If Not Code_Product.Check_Validate(Nothing) Then Return
        If Not Num_Factor.Check_Validate(Nothing) Then Return
        Dim xCls_Prd As New Z_Models.P_Product
        ' Stops if the product code cannot be loaded, so no item line is staged for an unknown
        ' product.
        If Data_Get(xCls_Prd, Code_Product.Value, Nothing, Nothing) = False OrElse xCls_Prd Is Nothing Then
            Exit Sub
        End If
        If S_DATA_Item() Then SMA()
    End Sub
    Private Function S_DATA_Item() As Boolean
        With xCls_Obj_Items
            .Code_W_Input.Value = Code_Data
            .Code_Product.Value = Code_Product.Value
            .Num_Factor.Value = Num_Factor.Value
            .Price.Value = Price.Value
            .NEWID_Faktor.Value = GU_ID
        End With
        ' With ID_Data = 5 (set by a double-click), row 5 is updated. With ID_Data = 0, a new
        ' staged row is added.
        If Data_Set(xCls_Obj_Items, ID_Data, Nothing) = True Then
            Code_Product.Clear()
            Num_Factor.Clear()
            Price.Clear()
            Code_Product.Focus()
            ' Reset after a successful save, so the next Add inserts instead of overwriting the
            ' row just edited.
            ID_Data = 0
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub L_Data_Item()
        If Data_Get(xCls_Obj_Items, ID_Data, Nothing, Nothing) = False Then Exit Sub
        Code_Product.Value = xCls_Obj_Items.Code_Product.Value
        Num_Factor.Value = xCls_Obj_Items.Num_Factor.Value
        Price.Value = xCls_Obj_Items.Price.Value
    End Sub
    Private Sub SMA()
        Dim xList As New Data_ParametrCollection
        ' Both the record code and GU_ID are passed as parameters, but the filter clause is built
        ' from the NEWID_Faktor condition.
        xCls_Obj_Items.Code_W_Input.Set_Param(xList, Code_Data, False)
        xCls_Obj_Items.NEWID_Faktor.Set_Param(xList, GU_ID, False)
        SMA_Classes(MSH, xCls_Obj_Items, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" AND ", " = "), xList, False, Nothing)
        MSH.Z_Format_Auto()
        MSH.Z_Resize_Auto(0)
    End Sub
    Private Sub MSH_DoubleClick(sender As Object, e As EventArgs) Handles MSH.DoubleClick, TMI_Edit.Click
        If MSH.RowCount < 1 Then Return
        If MSH.CurrentValue(0) > 0 Then
            ' Remembers the selected row so that the next Add updates it, and loads its values
            ' into the entry fields.
            ID_Data = MSH.CurrentValue(0)
            L_Data_Item()
        End If
    End Sub
    Private Sub Code_Product_Z_Keylost(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code_Product.Z_Keylost
        ' When a product is chosen and the quantity is empty or zero, it defaults to 1.
        If Num_Factor.Val_Value = 0 Then Num_Factor.Value = 1
    End Sub
    Private Sub CMD_Import_Excel_Click(sender As Object, e As EventArgs) Handles CMD_Import_Excel.Click
        Using xDT = ERP.Tools.Public_Import.Import_File()
            If xDT Is Nothing Then Exit Sub
            ' The imported sheet must have at least two columns: the first is read as the barcode,
            ' the second as the quantity.
            xDT.Columns(0).ColumnName = "Barcode"
            xDT.Columns(1).ColumnName = "Num_Faktor"
            ' The table is uploaded to TMP_X1, and the generated SQL then reads from it using the
            ' form's code and GU_ID.
            If Data_Table_To_SQL("Import_Excel_Create", "TMP_X1", xDT, Nothing) = False Then Exit Sub
            Dim xList As New Data_ParametrCollection
            xList.Add("@Code_Data", SqlDbType.BigInt, Code_Data, False, 0)
            xList.Add("@NEWID_Faktor", SqlDbType.VarChar, GU_ID, False, 0)
            Dim xSQL As String = xCls_Obj_Items.SQL_From_Excel("TMP_X1", xDT.Columns(0).ColumnName, xDT.Columns(1).ColumnName)
            If Data_Data_PR(xSQL, xList) = True Then
                SMA()
            End If
        End Using
    End Sub
End Class
