' Edits one return record and its item lines, staging the items in a temporary table tied to a
' GUID until the whole record is saved. On load, an existing record's fields are read, rows
' already staged under the GUID are removed, rows selected by the return code are inserted into
' the temporary store, and the items object is switched to that table. Item adds, edits, deletes
' and grid refreshes then work only on the staged rows. On save the header is written first, then
' the staged items receive the master code and are saved. On closing, the staged rows for the GUID
' are deleted.
Partial Public Class Form_W_Return
    Inherits Form_Save
    Private xCls_Object As New TaxBox.Z_Models.W_Return
    Private xCls_Obj_Items As New TaxBox.Z_Models.W_Return_Items
    Private ID_Data As Double
    Public GU_ID As Decimal
    Public ID_IDENTITY As Double

    Public Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
        ' A fresh GUID is made for each form instance. For an existing record, L_Data replaces it
        ' with the stored NEWID_Faktor before any staging happens.
        GU_ID = Public_Main.Get_GUID(100)

        Num_Factor.Clear()
        Num_Recive.Clear()
        Date_W_Return.Reset_Date(0, 0)
        DateClearance.Reset_Date(0, 0)
        CmdSave.Visible = False
        CmdSave2.Visible = False
    End Sub
    Private Sub Form_W_Return_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Runs whether or not the record was saved, so item changes that were never saved are
        ' discarded with the staged rows.
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
    End Sub
    Private Sub Form_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' A Code_Data of 0 means a new record, so nothing is read and GU_ID keeps its fresh value.
        If Not Code_Data = 0 Then
            L_Data()
        End If
        Dim xPrms As New ERP.Data.Data_ParametrCollection
        xCls_Obj_Items.Code_W_Return.Set_Param(xPrms, Code_Data, False)
        ' Clearing first keeps rows already staged under the same GUID from being inserted twice.
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
        Data_TMP_Insert(xCls_Obj_Items, xCls_Object.NEWID_Faktor.DB_Name, GU_ID, xPrms, xCls_Obj_Items.Code_W_Return.DB_Name_Param(" Where ", " = "))
        ' This must follow the insert. From here on every item read, write and delete targets the
        ' temporary table, not the saved one.
        xCls_Obj_Items.Z_Name_Table = xCls_Obj_Items.Z_Name_TMP
        SMA()
    End Sub
    Private Sub L_Data() Handles MyBase.Z_L_Data
        ' If the read fails, the fields keep the cleared defaults set in the constructor.
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Exit Sub
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        Date_W_Return.Value = xCls_Object.Date_W_Return.Value_NotNull
        DateClearance.Value = xCls_Object.DateClearance.Value_NotNull
        Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        GU_ID = xCls_Object.NEWID_Faktor.Value_NotNull
        UC_Pic1.Z_Load_Byte(Data_Load_Picture(xCls_Object.Code_Picture.Value_NotNull))
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        '1
        Dim xCls As New TaxBox.Z_Models.W_Return
        ' Passing the current picture code lets the save reuse it, and the code returned is stored
        ' on the header.
        Dim xCode_Picture As Long = Data_Save_Picture(UC_Pic1.Value, xCls_Object.Code_Picture.Value_NotNull, Nothing, Nothing, Nothing, Nothing)
        With xCls
            .ShortDescription.Value = ShortDescription.Value
            .Code_Picture.Value = xCode_Picture
            .Date_W_Return.Value = Date_W_Return.Value
            .DateClearance.Value = DateClearance.Value
            .Code_Store.Value = Code_Store.Value
            .NEWID_Faktor.Value = GU_ID
            .Status.Value = 1
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting
        End With

        ' ID_IDENTITY receives the identity when a new row is inserted. If it comes back 0, the
        ' code falls back to Code_Data. For example, a new record given identity 57 tags its items
        ' with 57, while editing record 12 with identity 0 tags them with 12.
        If Data_Set(xCls, Code_Data, Nothing, ID_IDENTITY) Then
            '2
            Dim xCls_2 As New TaxBox.Z_Models.W_Return_Items
            Dim xID_Master As Double = ID_IDENTITY
            Dim xPrms_2 As New ERP.Data.Data_ParametrCollection
            If xID_Master = 0 Then xID_Master = Code_Data
            xCls_Obj_Items.NEWID_Faktor.Set_Param(xPrms_2, GU_ID, False)
            xCls_Obj_Items.Code_W_Return.Set_Param(xPrms_2, xID_Master, False)

            ' Stamps the master code on every staged row with this GUID before saving them. Result
            ' is True only when the header, the update and the save all succeed.
            If Data_TMP_Update(xCls_Obj_Items, xCls_Obj_Items.Code_W_Return.DB_Name, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" Where ", " = "), xPrms_2) Then
                If Data_TMP_Save(xCls_Obj_Items, xCls_2, Code_Data, xCls_Obj_Items.Code_W_Return.DB_Name, xPrms_2, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")) Then
                    Result = True
                    Exit Sub
                End If
            End If
        End If
        Result = False

    End Sub

    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        If Code_Store.Check_Validate(Nothing) Then
            Me.S_Data_Public(IS_Close)
        End If

    End Sub

    Private Sub Delete_Items(sender As Object, e As EventArgs) Handles TMI_Delete.Click
        If MSH.RowCount < 1 Then Exit Sub
        ' Column 0 holds the item id, and rows with an id of 0 or less are ignored.
        If CDbl(MSH.CurrentValue(0)) > 0 Then
            If Data_Delete(xCls_Obj_Items, Val(MSH.CurrentDataRow(0)), Nothing, Nothing) Then
                SMA()
            End If
        End If
    End Sub

    Private Sub Cmd_Add_Click(sender As Object, e As EventArgs) Handles Cmd_Add.Click
        If Not Code_Product.Check_Validate(Nothing) Then Exit Sub
        If Not Num_Factor.Check_Validate(Nothing) Then Exit Sub
        If S_DATA_Item() Then SMA()
    End Sub

    Private Function S_DATA_Item() As Boolean
        '1
        With xCls_Obj_Items
            ' For a new record this is 0, and the real master code is stamped at save time.
            .Code_W_Return.Value = Code_Data
            .Code_Product.Value = Code_Product.P_Product.Code_Product.Value
            .Num_Factor.Value = Num_Factor.Value
            .Num_Recive.Value = Num_Recive.Value
            .Serial.Value = Serial.Value
            .NEWID_Faktor.Value = GU_ID
        End With

        ' An ID_Data of 0 inserts a new item, while a nonzero value, set by a double click,
        ' updates that item. Resetting it afterwards makes the next add a new row.
        If Data_Set(xCls_Obj_Items, ID_Data, Nothing, 0) Then
            Code_Product.Clear()
            Num_Factor.Clear()
            Num_Recive.Clear()
            Serial.Clear()
            '----------------------------------------------------
            Code_Product.Focus()
            '---------------------
            ID_Data = 0
            '---------------------------------------
            Return True
        End If
        Return False
    End Function

    Private Sub L_Data_Item()
        If Not Data_Get(xCls_Obj_Items, ID_Data, Nothing, Nothing) Then Exit Sub
        Code_Product.Value = xCls_Obj_Items.Code_Product.Value
        Num_Factor.Value = xCls_Obj_Items.Num_Factor.Value
        Num_Recive.Value = xCls_Obj_Items.Num_Recive.Value
        Serial.Value = xCls_Obj_Items.Serial.Value
    End Sub
    Private Sub SMA()
        Dim xPrms_2 As New ERP.Data.Data_ParametrCollection
        xCls_Obj_Items.Code_W_Return.Set_Param(xPrms_2, Code_Data, False)
        xCls_Obj_Items.NEWID_Faktor.Set_Param(xPrms_2, GU_ID, False)
        ' The grid is filtered by both the return code and the GUID, so it shows only this form's
        ' staged rows.
        SMA_Classes(MSH, xCls_Obj_Items, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" AND ", " = "), xPrms_2, False, Nothing)
        MSH.Z_Format_Auto()
        MSH.Z_Resize_Auto(0)

    End Sub
    Private Sub MSH_DoubleClick(sender As System.Object, e As System.EventArgs) Handles MSH.DoubleClick, TMI_Edit.Click
        If MSH.RowCount < 1 Then Exit Sub
        If CDbl(MSH.CurrentValue(0)) > 0 Then
            ID_Data = CDbl(MSH.CurrentValue(0))
            L_Data_Item()
        End If
    End Sub
    Private Sub Code_Product_Z_Keylost(Sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Code_Product.Z_Keylost
        ' Quantities left at zero default to 1 once a product is entered.
        If Num_Factor.Val_Value = 0 Then Num_Factor.Value = 1
        If Num_Recive.Val_Value = 0 Then Num_Recive.Value = 1
    End Sub
    Dim Code_Category As Long
    Private Sub Code_Product_Z_Full_Scan(sender As System.Object) Handles Code_Product.Z_Full_Scan
        If Num_Factor.Val_Value = 0 Then Num_Factor.Value = 1
        If Num_Recive.Val_Value = 0 Then Num_Recive.Value = 1
        ' After a full scan, the serial defaults to the scanned code, and the item is added at
        ' once through the same validation as the Add button.
        If Serial.Val_Value = 0 Then Serial.Value = Code_Product.Value
        Cmd_Add_Click(Cmd_Add, Nothing)
    End Sub

    Private Sub Code_Product_Z_Not_Fount(sender As System.Object, ByRef Barcode As String) Handles Code_Product.Z_Not_Fount
        Dim xFrm As New Form_P_Add_Scan(Barcode, Code_Category)

    End Sub
End Class
