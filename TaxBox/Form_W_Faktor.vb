' Edits one tax invoice header in the form's controls, while its item rows live in a working table
' keyed by GU_ID, then saves both and submits the invoice to the tax collection service. Each
' constructor fills that working set in its own way: Form_Load copies in a new or stored invoice,
' SQL_From_Sarresid brings in an imported document, and the third constructor brings in a
' correction of an earlier invoice. Closing deletes the set. SMA reloads the grid and totals after
' every item change, and S_Data writes the header, stamps the working rows with the saved invoice
' code and copies them out. Send_Status decides which buttons show and which fields lock, and the
' send and inquiry routines advance it: 1 to 3 for a first submission, 7 to 10 for a resubmission,
' 4 while a rejection is pending, and 6 on an invoice replaced by a correction.
Imports ERP.Data
Imports ERP.Tools
Imports TaxBox.Z_Models
Partial Public Class Form_W_Faktor
    Inherits Form_Save

    ''' <summary>
    ''' Header as last loaded from the database. S_Data takes the send and reject tracking fields
    ''' from here rather than from controls, so the third constructor edits this object to shape
    ''' what gets saved.
    ''' </summary>
    Private xCls_Object As W_Faktor = New W_Faktor
    ''' <summary>
    ''' Item model used by every item query here. Form_Load points its Z_Name_Table at the working
    ''' table name, so Data_Delete and SMA_Classes receive it in that state.
    ''' </summary>
    Private xCls_Obj_Items As W_Faktor_Items = New W_Faktor_Items
    ''' <summary>
    ''' Key that ties working item rows to this form session. Item dialogs, the Excel import and
    ''' every totals query filter on it, and SMA does nothing while it is 0.
    ''' </summary>
    Public GU_ID As Decimal
    Public ID_IDENTITY As Double
    ''' <summary>
    ''' Set by the import and correction constructors, whose working rows are already built, so
    ''' Form_Load skips copying items by Code_Data.
    ''' </summary>
    Public IS_Import As Boolean
    ''' <summary>
    ''' Code of the invoice being corrected. While it is nonzero, Return_EN_DIS locks the header
    ''' fields, and a successful S_Data marks that invoice with status 6 and then resets this to 0
    ''' so a later save does not repeat it.
    ''' </summary>
    Public Code_Return As Long

    ''' <summary>
    ''' Starts a new invoice when Code_Data is 0, or opens a stored one. Form_Load does the loading,
    ''' and an existing invoice's stored NEWID_Faktor then replaces the fresh GU_ID taken here.
    ''' </summary>
    Sub New(Optional ByVal Code_Data As Double = 0)
        MyBase.New()
        Me.Code_Data = Code_Data
        InitializeComponent()
        cmd_Send.Visible = False
        cmd_Inquiry.Visible = False
        Me.Text = xCls_Object.Z_Caption
        GU_ID = Public_Main.Get_GUID(100)
        Date_W_Faktor.Reset_Date(0, 0)
        Date_W_Create.Reset_Date(0, 0)
        ' Index 1 fills Olgo and PaymentType with the reduced lists, so the indexes set next pick
        ' from those lists. CustomerType 4 is the final-consumer entry.
        FaktorType.SelectedIndex = 1
        Olgo.SelectedIndex = 0
        ParvazType.SelectedIndex = 0
        PaymentType.SelectedIndex = 0
        CustomerType.SelectedIndex = 4
    End Sub
    ''' <summary>
    ''' Prefills a new invoice from the V_Sarrsid_Faktor record Code_Faktor, passing IS_Faktor to
    ''' both view models. When that record cannot be read, the form stays at its defaults with no
    ''' items.
    ''' </summary>
    Sub New(ByVal Code_Faktor As Long, IS_Faktor As Boolean)
        MyBase.New()
        IS_Import = True
        InitializeComponent()
        cmd_Send.Visible = False
        cmd_Inquiry.Visible = False
        Me.Text = xCls_Object.Z_Caption
        GU_ID = Public_Main.Get_GUID(100)
        Date_W_Faktor.Reset_Date(0, 0)
        Date_W_Create.Reset_Date(0, 0)
        FaktorType.SelectedIndex = 0
        Olgo.SelectedIndex = 0
        ParvazType.SelectedIndex = 0
        PaymentType.SelectedIndex = 0
        CustomerType.SelectedIndex = 0

        Dim xCls_Sarresid As New Z_Models.V_Sarrsid_Faktor(IS_Faktor)
        If Data_Get(xCls_Sarresid, Code_Faktor, Nothing, Nothing) = False Then Exit Sub
        SN_Factor.Value = xCls_Sarresid.SN_Factor.Value_NotNull
        Date_W_Faktor.Value = xCls_Sarresid.Date_W_Faktor.Value_NotNull
        ' The creation date is filled from the source's invoice date too, since only that date is
        ' read from the source.
        Date_W_Create.Value = xCls_Sarresid.Date_W_Faktor.Value_NotNull
        Code_S_Customer.Value = xCls_Sarresid.Code_S_Customer.Value_NotNull
        CustomerName.Value = xCls_Sarresid.CustomerName.Value_NotNull
        NationalCode.Value = xCls_Sarresid.NationalCode.Value_NotNull
        PostalCode.Value = xCls_Sarresid.PostalCode.Value_NotNull
        EconomicalNumber.Value = xCls_Sarresid.EconomicalNumber.Value_NotNull
        ShortDescription.Value = xCls_Sarresid.ShortDescription.Value_NotNull
        SUM_Dis.Value = xCls_Sarresid.SUM_Dis.Value_NotNull
        SUM_TaxA.Value = xCls_Sarresid.SUM_TaxA.Value_NotNull
        FaktorType.Value = xCls_Sarresid.FaktorType.Value_NotNull
        CustomerType.Value = xCls_Sarresid.CustomerType.Value_NotNull

        Dim xCls_Object_Items As New Z_Models.V_Sarrsid_FaktorItems(IS_Faktor)
        With xCls_Object_Items
            Dim P As New Data_ParametrCollection
            ' The source code comes from the view model's parameter and the working key from the
            ' item model's, so SQL_From_Sarresid runs with the source invoice code and this form's
            ' GU_ID.
            .Code_W_Faktor.Set_Param(P, Code_Faktor, False)
            xCls_Obj_Items.NEWID_Faktor.Set_Param(P, GU_ID, False)
            Data_Data_PR(xCls_Obj_Items.SQL_From_Sarresid(IS_Faktor), P, 0)
        End With

    End Sub
    ''' <summary>
    ''' Opens a correction of the invoice Code_Return. Its items are copied into a new working set
    ''' and its header is loaded. The result is then set up to save as a separate invoice with
    ''' status 7 that carries the old send serial as Reject_Serial.
    ''' </summary>
    Sub New(ByVal Code_Return As Long, ByVal IS_Faktor As Boolean, ByVal IS_Return As Boolean)
        MyBase.New()
        IS_Import = True
        InitializeComponent()
        cmd_Send.Visible = False
        cmd_Inquiry.Visible = False
        Me.Text = xCls_Object.Z_Caption
        GU_ID = Public_Main.Get_GUID(100)
        Me.Code_Return = Code_Return
        '---------------------------------------------------
        Dim P As New Data_ParametrCollection
        xCls_Obj_Items.Code_W_Faktor.Set_Param(P, Code_Return, False)
        ' Clearing the key before inserting keeps rows from an earlier use of the same key out of
        ' the copy. Form_Load uses the same delete-then-insert pair for ordinary opens.
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
        Data_TMP_Insert(xCls_Obj_Items, xCls_Object.NEWID_Faktor.DB_Name, GU_ID, P, xCls_Obj_Items.Code_W_Faktor.DB_Name_Param(" Where ", " = "))
        '------------------------------------------------------------------
        L_Data(Code_Return)
        ' L_Data was called with Code_Return, so it kept the fresh GU_ID and the rows copied above
        ' stay attached. The dates it loaded are reset here.
        Date_W_Faktor.Reset_Date(0, 0)
        Date_W_Create.Reset_Date(0, 0)
        ' S_Data copies these four values into the saved header, so the new invoice starts at
        ' status 7 with its predecessor's send serial as Reject_Serial. cmd_Send later keeps
        ' status 7 because Reject_Serial is filled.
        xCls_Object.Send_Status.Value = 7
        xCls_Object.Reject_Serial.Value = xCls_Object.Send_Serial.Value
        xCls_Object.Send_Serial.Value = Nothing
        xCls_Object.Send_Peygiry.Value = Nothing

        ' L_Data showed cmd_Send for status 7, so the buttons are set again here and only saving
        ' is offered.
        cmd_Inquiry.Visible = False
        cmd_Send.Visible = False
        CmdSave.Visible = True
        CmdSave2.Visible = True
        Cmd_Add.Visible = False
        TabPage1.BackColor = SystemColors.ButtonShadow
        TabPage2.BackColor = SystemColors.ButtonShadow
        TabPage3.BackColor = SystemColors.ButtonShadow
        ' Code_Return is nonzero at this point, so this call always locks the header fields.
        Return_EN_DIS()
    End Sub

    ''' <summary>
    ''' Leaves the header editable only for an ordinary invoice whose Send_Status is below 6. A
    ''' correction, or any status from 6 up, disables every header field, and nothing here enables
    ''' them again.
    ''' </summary>
    Private Sub Return_EN_DIS()
        If Code_Return = 0 And xCls_Object.Send_Status.Value < 6 Then
        Else
            SN_Factor.Enabled = False
            FaktorType.Enabled = False
            Code_S_Customer.Enabled = False
            Olgo.Enabled = False
            CustomerType.Enabled = False
            CustomerName.Enabled = False
            NationalCode.Enabled = False
            PostalCode.Enabled = False
            EconomicalNumber.Enabled = False
            Shobe_CS.Enabled = False
            Passport.Enabled = False
            PeymanCode.Enabled = False
            GomrokParvane.Enabled = False
            GomrokCode.Enabled = False
            GomrokKotazh.Enabled = False
            GomrokDate.Enabled = False
            PaymentType.Enabled = False
            ParvazType.Enabled = False
            Tax17.Enabled = False
            ShortDescription.Enabled = False
            SUM_BeforeDis.Enabled = False
            SUM_Dis.Enabled = False
            SUM_AfterDis.Enabled = False
            SUM_TaxA.Enabled = False
            SUM_TaxOther.Enabled = False
            SUM_End.Enabled = False
            SUM_Vazn.Enabled = False
            SUM_torv.Enabled = False
            SUM_tocv.Enabled = False
            SUM_Naghd_Tax.Enabled = False
            SUM_Naghd.Enabled = False
            SUM_Nesie.Enabled = False
            Code_Store.Enabled = False
            Dpvb.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Removes this session's working rows. Items already copied out by Data_TMP_Save are not
    ''' touched.
    ''' </summary>
    Private Sub Form_W_Faktor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
    End Sub
    ''' <summary>
    ''' Ordinary opens build the working set here. A new invoice gets the next serial from
    ''' SQL_MAX_SN. An existing one is loaded first, so its stored GU_ID is in place before its
    ''' items are copied under that key.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IS_Import = False Then
            If Code_Data = 0 Then
                SN_Factor.Value = Val(Data_Find_Data_PR(xCls_Object.SQL_MAX_SN(), Nothing, Nothing))
            Else
                L_Data()
            End If
            Dim P As New Data_ParametrCollection
            ' The copy selects items whose Code_W_Faktor equals Code_Data and labels them with
            ' GU_ID.
            xCls_Obj_Items.Code_W_Faktor.Set_Param(P, Code_Data, False)
            Data_TMP_Delete(xCls_Obj_Items, GU_ID, xCls_Object.NEWID_Faktor.DB_Name, xCls_Object.NEWID_Faktor.Type, Nothing)
            Data_TMP_Insert(xCls_Obj_Items, xCls_Object.NEWID_Faktor.DB_Name, GU_ID, P, xCls_Obj_Items.Code_W_Faktor.DB_Name_Param(" Where ", " = "))
        End If
        ' Runs for every constructor, so from here on item reads and deletes through
        ' xCls_Obj_Items use the working table name.
        xCls_Obj_Items.Z_Name_Table = xCls_Obj_Items.Z_Name_TMP
        SMA()
    End Sub
    ''' <summary>
    ''' Copies a stored header into the controls and sets the buttons from its Send_Status. Without
    ''' an argument it reads Code_Data and adopts the stored NEWID_Faktor as GU_ID. With a
    ''' correction code it reads that invoice and leaves GU_ID alone, so the new working set is
    ''' kept.
    ''' </summary>
    Private Sub L_Data(Optional ByVal _Code_Return As Long = 0) Handles MyBase.Z_L_Data
        If _Code_Return = 0 Then
            If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub
            GU_ID = xCls_Object.NEWID_Faktor.Value.ToString().ToUpper
        Else
            If Data_Get(xCls_Object, _Code_Return, Nothing, Nothing) = False Then Exit Sub
        End If
        SN_Factor.Value = xCls_Object.SN_Factor.Value_NotNull
        ' FaktorType is assigned before Olgo and PaymentType because its change handler clears and
        ' refills both lists and resets them to index 0.
        FaktorType.Value = xCls_Object.FaktorType.Value_NotNull
        Date_W_Faktor.Value = xCls_Object.Date_W_Faktor.Value_NotNull
        Date_W_Create.Value = xCls_Object.Date_W_Create.Value_NotNull
        Code_S_Customer.Value = xCls_Object.Code_S_Customer.Value_NotNull
        Olgo.Value = xCls_Object.Olgo.Value_NotNull
        CustomerType.Value = xCls_Object.CustomerType.Value_NotNull
        CustomerName.Value = xCls_Object.CustomerName.Value_NotNull
        NationalCode.Value = xCls_Object.NationalCode.Value_NotNull
        PostalCode.Value = xCls_Object.PostalCode.Value_NotNull
        EconomicalNumber.Value = xCls_Object.EconomicalNumber.Value_NotNull
        Shobe_CS.Value = xCls_Object.Shobe_CS.Value_NotNull
        Passport.Value = xCls_Object.Passport.Value_NotNull
        PeymanCode.Value = xCls_Object.PeymanCode.Value_NotNull
        GomrokParvane.Value = xCls_Object.GomrokParvane.Value_NotNull
        GomrokCode.Value = xCls_Object.GomrokCode.Value_NotNull
        GomrokKotazh.Value = xCls_Object.GomrokKotazh.Value_NotNull
        GomrokDate.Value = xCls_Object.GomrokDate.Value_NotNull
        PaymentType.Value = xCls_Object.PaymentType.Value_NotNull
        ParvazType.Value = xCls_Object.ParvazType.Value_NotNull
        Tax17.Value = xCls_Object.Tax17.Value_NotNull
        ShortDescription.Value = xCls_Object.ShortDescription.Value_NotNull
        SUM_BeforeDis.Value = xCls_Object.SUM_BeforeDis.Value_NotNull
        SUM_Dis.Value = xCls_Object.SUM_Dis.Value_NotNull
        SUM_AfterDis.Value = xCls_Object.SUM_AfterDis.Value_NotNull
        SUM_TaxA.Value = xCls_Object.SUM_TaxA.Value_NotNull
        SUM_TaxOther.Value = xCls_Object.SUM_TaxOther.Value_NotNull
        SUM_End.Value = xCls_Object.SUM_End.Value_NotNull
        SUM_Vazn.Value = xCls_Object.SUM_Vazn.Value_NotNull
        SUM_torv.Value = xCls_Object.SUM_torv.Value_NotNull
        SUM_tocv.Value = xCls_Object.SUM_tocv.Value_NotNull
        SUM_Naghd_Tax.Value = xCls_Object.SUM_Naghd_Tax.Value_NotNull
        SUM_Naghd.Value = xCls_Object.SUM_Naghd.Value_NotNull
        SUM_Nesie.Value = xCls_Object.SUM_Nesie.Value_NotNull
        Code_Store.Value = xCls_Object.Code_Store.Value_NotNull
        Dpvb.Value = xCls_Object.Dpvb.Value_NotNull

        ' 0 and 7 offer cmd_Send. 1, 4 and 8 offer only cmd_Inquiry. 2, 5, 6 and 9 hide sending
        ' and saving. 3, 10 and any other value fall to Case Else; these include the error codes
        ' Inquiry stores.
        Select Case Val(xCls_Object.Send_Status.Value_NotNull)

            Case 0   '    ارسال اولیه نشده
                cmd_Send.Visible = True
                cmd_Inquiry.Visible = False

            ' Status 7 is the correction state set by the third constructor, whose tab shading is
            ' repeated here.
            Case 7   '    ارسال اولیه نشده
                cmd_Send.Visible = True
                cmd_Inquiry.Visible = False
                TabPage1.BackColor = SystemColors.ButtonShadow
                TabPage2.BackColor = SystemColors.ButtonShadow
                TabPage3.BackColor = SystemColors.ButtonShadow

            Case 1, 4, 8  '   در انتظار استعلام
                cmd_Inquiry.Visible = True
                cmd_Send.Visible = False
                CmdSave.Visible = False
                CmdSave2.Visible = False

            Case 2, 5, 6, 9     '  استعلام انجام و ارسال قبول شده
                cmd_Inquiry.Visible = False
                cmd_Send.Visible = False
                CmdSave.Visible = False
                CmdSave2.Visible = False

            Case Else
                cmd_Inquiry.Visible = False
                cmd_Send.Visible = True
                CmdSave.Visible = True
                CmdSave2.Visible = True
        End Select


        ' Runs last so the lock follows the Send_Status just loaded.
        Return_EN_DIS()
    End Sub

    ''' <summary>
    ''' Saves a header built from the controls under Code_Data, then gives every working row under
    ''' GU_ID the saved invoice code and copies the working rows to the item table. Result is True
    ''' only when all three steps succeed. A failure after Data_Set leaves the header saved but
    ''' Result False.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim xCls_Faktor As New W_Faktor
        With xCls_Faktor
            .ShortDescription.Value = ShortDescription.Value
            .NEWID_Faktor.Value = GU_ID
            .SN_Factor.Value = SN_Factor.Value
            .FaktorType.Value = FaktorType.Value
            .Date_W_Faktor.Value = Date_W_Faktor.Value
            .Date_W_Create.Value = Date_W_Create.Value
            .Code_S_Customer.Value = Code_S_Customer.Value
            .Olgo.Value = Olgo.Value
            .CustomerType.Value = CustomerType.Value
            .CustomerName.Value = CustomerName.Value
            .NationalCode.Value = NationalCode.Value
            .PostalCode.Value = PostalCode.Value
            .EconomicalNumber.Value = EconomicalNumber.Value
            .Shobe_CS.Value = Shobe_CS.Value
            .Passport.Value = Passport.Value
            .PeymanCode.Value = PeymanCode.Value
            .GomrokParvane.Value = GomrokParvane.Value
            .GomrokCode.Value = GomrokCode.Value
            .GomrokKotazh.Value = GomrokKotazh.Value
            .GomrokDate.Value = GomrokDate.Value
            .PaymentType.Value = PaymentType.Value
            .ParvazType.Value = ParvazType.Value
            .Tax17.Value = Tax17.Value
            .ShortDescription.Value = ShortDescription.Value
            .SUM_BeforeDis.Value = SUM_BeforeDis.Value
            .SUM_Dis.Value = SUM_Dis.Value
            .SUM_AfterDis.Value = SUM_AfterDis.Value
            .SUM_TaxA.Value = SUM_TaxA.Value
            .SUM_TaxOther.Value = SUM_TaxOther.Value
            .SUM_End.Value = SUM_End.Value
            .SUM_Vazn.Value = SUM_Vazn.Value
            .SUM_torv.Value = SUM_torv.Value
            .SUM_tocv.Value = SUM_tocv.Value
            .SUM_Naghd_Tax.Value = SUM_Naghd_Tax.Value
            .SUM_Naghd.Value = SUM_Naghd.Value
            .SUM_Nesie.Value = SUM_Nesie.Value
            .Dpvb.Value = Dpvb.Value
            ' Tracking fields come from xCls_Object, not from controls, so a save keeps whatever
            ' the last load or the correction constructor put there.
            .Send_Peygiry.Value = xCls_Object.Send_Peygiry.Value
            .Send_Serial.Value = xCls_Object.Send_Serial.Value
            .Send_Status.Value = xCls_Object.Send_Status.Value
            .Reject_Serial.Value = xCls_Object.Reject_Serial.Value
            .Reject_Peygiry.Value = xCls_Object.Reject_Peygiry.Value
            ' This form always writes Status as 1.
            .Status.Value = 1
            .Code_Store.Value = Code_Store.Value
            .Code_User.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now()
            .Date_Update.Value = Now()
            .Save_Setting.Value = PM_Save_Setting()
        End With
        If Data_Set(xCls_Faktor, Code_Data, Nothing, ID_IDENTITY) Then
            Dim xCls_Items As New W_Faktor_Items
            ' Data_Set returns the identity through ID_IDENTITY. When that comes back 0, Code_Data
            ' is used as the invoice code instead.
            Dim Code_ As Double = ID_IDENTITY
            Dim P As New Data_ParametrCollection
            If Code_ = 0 Then Code_ = Code_Data
            xCls_Obj_Items.NEWID_Faktor.Set_Param(P, GU_ID, False)
            xCls_Obj_Items.Code_W_Faktor.Set_Param(P, Code_, False)
            ' Order matters: rows must carry the invoice code before Data_TMP_Save copies them,
            ' and that copy matches working rows by NEWID_Faktor through the F2 alias.
            If Data_TMP_Update(xCls_Obj_Items, xCls_Obj_Items.Code_W_Faktor.DB_Name, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" Where ", " = "), P) Then
                If Data_TMP_Save(xCls_Obj_Items, xCls_Items, Code_Data, xCls_Obj_Items.Code_W_Faktor.DB_Name, P, xCls_Obj_Items.NEWID_Faktor.DB_Name_Param(" AND F2.", " = ")) Then
                    ' The corrected invoice is marked only after its replacement and items are
                    ' saved.
                    If Code_Return > 0 Then
                        Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Return, 6), Nothing, 0)
                    End If
                    Code_Return = 0
                    Result = True
                    Exit Sub
                End If
            End If
        End If
        Result = False
    End Sub
    ''' <summary>
    ''' Validates the serial number, final total and customer type before handing over to
    ''' S_Data_Public. For customer type 0, a national code whose length is not 10 shows a warning
    ''' tooltip, and the save still goes ahead.
    ''' </summary>
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles MyBase.Z_Save
        If SN_Factor.Check_Validate(Nothing) = False Then Exit Sub
        If SUM_End.Check_Validate(Nothing) = False Then Exit Sub
        If CustomerType.Check_Validate(Nothing) = False Then Exit Sub
        If CustomerType.SelectedIndex = 0 Then
            If NationalCode.Value.Length <> 10 Then
                PM_EmptyError(NationalCode, "فرمت کد ملی اشتباه است", "", 2500, ToolTipIcon.Warning)
            End If
        End If
        S_Data_Public(IS_Close)
    End Sub
    ''' <summary>
    ''' Deletes the selected item by the id in the grid's first column. Ids of 0 or less are
    ''' ignored, and a successful delete refreshes the grid and totals.
    ''' </summary>
    Private Sub Delete_Items(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMI_Delete.Click
        If MSH.RowCount < 1 Then Exit Sub
        If MSH.CurrentValue(0) > 0 Then
            If Data_Delete(xCls_Obj_Items, Val(MSH.CurrentDataRow.Item(0).ToString()), Nothing, Nothing) Then SMA()
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the grid and totals for GU_ID. SUM_Calculate runs first so SQL_Naghd_Update
    ''' receives the current cash, after-discount and final amounts. It runs again afterwards so the
    ''' form shows the totals after that update.
    ''' </summary>
    Private Sub SMA()
        If GU_ID = 0 Then Exit Sub
        With xCls_Obj_Items
            Dim P As New Data_ParametrCollection
            .NEWID_Faktor.Set_Param(P, GU_ID, False)
            SMA_Classes(MSH, xCls_Obj_Items, .NEWID_Faktor.DB_Name_Param(" AND ", " = "), P, False, Nothing)
            MSH.Z_Format_Auto()
            MSH.Z_Resize_Auto(0)
            SUM_Calculate()
            ' These three values are added to P, which already holds the GU_ID parameter set
            ' above.
            P.Add("NAGHD", SqlDbType.Decimal, SUM_Naghd.Val_Value, False, 0)
            P.Add("SUM", SqlDbType.Decimal, SUM_AfterDis.Val_Value, False, 0)
            P.Add("SUMEND", SqlDbType.Decimal, SUM_End.Val_Value, False, 0)
            Data_Data_PR(.SQL_Naghd_Update(), P, 0)
            SUM_Calculate()
        End With
    End Sub
    ''' <summary>
    ''' Reads the working set's totals through SQL_SUM_Calculate into L, whose slots map in order: 0
    ''' before discount, 1 discount, 2 after discount, 3 tax, 4 other tax, 5 final, 6 cash tax, 7
    ''' weight, then SUM_torv and SUM_tocv. When the first returned value is not above 0, or fewer
    ''' than nine values come back, every field keeps its previous value.
    ''' </summary>
    Private Sub SUM_Calculate()
        With xCls_Obj_Items
            Dim P As New Data_ParametrCollection
            Dim L As New List(Of Object)
            .NEWID_Faktor.Set_Param(P, GU_ID, False)
            Dim Val_Data As Double = Val(Data_Find_Data_PR(xCls_Obj_Items.SQL_SUM_Calculate(), P, L))
            If Val_Data > 0 AndAlso L.Count > 8 Then
                SUM_BeforeDis.Value = L(0)
                SUM_Dis.Value = L(1)
                SUM_AfterDis.Value = L(2)
                SUM_TaxA.Value = L(3)
                SUM_TaxOther.Value = L(4)
                SUM_End.Value = L(5)
                SUM_Naghd_Tax.Value = L(6)
                ' Cash puts the whole final amount in SUM_Naghd. Credit and mixed payment keep
                ' SUM_Naghd as entered and compute the credit part. Example: final 1,100,000, cash
                ' 300,000, tax 90,000 and other tax 10,000 give 1,100,000 − 300,000 − 90,000 −
                ' 10,000 = 700,000 on credit.
                Select Case PaymentType.SelectedIndex
                    Case 0 '    نقد
                        SUM_Nesie.Value = 0
                        SUM_Naghd.Value = SUM_End.Value
                    Case 1 '    نسیه
                        SUM_Nesie.Value = SUM_End.Val_Value - SUM_Naghd.Val_Value - SUM_TaxA.Val_Value - SUM_TaxOther.Val_Value
                    Case 2 '    نقد/نسیه
                        SUM_Nesie.Value = SUM_End.Val_Value - SUM_Naghd.Val_Value - SUM_TaxA.Val_Value - SUM_TaxOther.Val_Value
                End Select
                SUM_Vazn.Value = L(7)
                SUM_torv.Value = L(8)
                SUM_tocv.Value = L(9)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Both the double-click and the edit menu item open the item dialog for the id in the grid's
    ''' first column. Rows with 0 or less there are ignored.
    ''' </summary>
    Private Sub MSH_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSH.DoubleClick, TMI_Edit.Click
        If MSH.RowCount < 1 Then Exit Sub
        With MSH
            If .CurrentValue(0) > 0 Then
                LoadItems(.CurrentValue(0))
            End If
        End With
    End Sub
    Private Sub Cmd_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Add.Click
        LoadItems(0)
    End Sub
    ''' <summary>
    ''' The dialog gets the current Olgo index and GU_ID, so it works on the same working set.
    ''' Code_Item 0 asks for a new item, and only a Yes result refreshes the grid and totals.
    ''' </summary>
    Private Sub LoadItems(ByVal Code_Item As Long)
        With New Form_W_Faktoritems(Olgo.SelectedIndex, GU_ID, Code_Item)
            If .ShowDialog() = Windows.Forms.DialogResult.Yes Then SMA()
        End With
    End Sub
    ''' <summary>
    ''' Starts from a base state: the currency group, flight type and contract code are hidden, and
    ''' the national code and passport are shown with the national code not required. The chosen
    ''' entry then adds what it needs. The currency group appears for 0, 2 and 5, the contract code
    ''' for 0, 2 and 3 (required only for 3), and a required national code for 2 and 4. Flight type
    ''' appears for 4, and the passport is hidden for 3. Index 1 keeps the base state.
    ''' </summary>
    Private Sub Olgo_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Olgo.SelectedIndexChanged
        GRP_Arzi.Visible = False
        ParvazType.Valid_AND_Visible(False)
        PeymanCode.Valid_AND_Visible(False)
        NationalCode.Valid_AND_Visible(False)
        Passport.Visible = True
        NationalCode.Visible = True
        NationalCode.IS_Validate = False
        Select Case Olgo.SelectedIndex
            Case 0 '    فروش

                GRP_Arzi.Visible = True
                PeymanCode.Visible = True

            Case 1 '    طلا،جواهر و پلاتین
            Case 2 '    فروش ارزی

                GRP_Arzi.Visible = True
                PeymanCode.Visible = True
                NationalCode.Valid_AND_Visible(True)
                NationalCode.IS_Validate = True

            Case 3 '    قراداد پیمانکاری
                PeymanCode.Valid_AND_Visible(True)
                Passport.Visible = False
            Case 4 '    بلیت هواپیما
                ParvazType.Valid_AND_Visible(True)
                NationalCode.Valid_AND_Visible(True)
                NationalCode.IS_Validate = True
            Case 5 '    صادرات
                GRP_Arzi.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Passport is switched on through Valid_AND_Visible only for flight type index 1; every other
    ''' index switches it off.
    ''' </summary>
    Private Sub ParvazType_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ParvazType.SelectedIndexChanged
        If ParvazType.SelectedIndex = 1 Then
            Passport.Valid_AND_Visible(True)
        Else
            Passport.Valid_AND_Visible(False)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the Olgo and PaymentType lists for the invoice type. Type 0 gets all six patterns
    ''' and three payment types and turns the customer code on. Type 1 gets the first two patterns
    ''' and cash only, and turns the customer code off.
    ''' </summary>
    Private Sub FaktorType_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles FaktorType.SelectedIndexChanged
        Olgo.Items.Clear()
        PaymentType.Items.Clear()
        Select Case FaktorType.SelectedIndex
            Case 0 '    اطلاعات کامل
                Code_S_Customer.Valid_AND_Visible(True)
                Olgo.Items.Add("1 - فروش")
                Olgo.Items.Add("2 - طلا،جواهر و پلاتین")
                Olgo.Items.Add("3 - فروش ارزی")
                Olgo.Items.Add("4 - قراردا پیمانکاری")
                Olgo.Items.Add("5 - بلیت هواپیما")
                Olgo.Items.Add("6 - صادرات")
                PaymentType.Items.Add("1 - نقد")
                PaymentType.Items.Add("2 - نسیه")
                PaymentType.Items.Add("3 - نقد/نسیه")
            Case 1 '    بدون اطلاعات خریدار
                Code_S_Customer.Valid_AND_Visible(False)
                Olgo.Items.Add("1 - فروش")
                Olgo.Items.Add("2 - طلا،جواهر و پلاتین")
                PaymentType.Items.Add("1 - نقد")
        End Select
        ' After Clear the lists have no selection, so setting index 0 raises their change
        ' handlers, and the pattern fields and the cash amount follow the new lists.
        PaymentType.SelectedIndex = 0
        Olgo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Cash copies the final total into SUM_Naghd and locks it. Credit turns it off and sets it to
    ''' 0. Mixed leaves it editable. Each value written here reruns SMA through
    ''' SUM_Naghd_TextChanged.
    ''' </summary>
    Private Sub PaymentType_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles PaymentType.SelectedIndexChanged
        SUM_Naghd.Enabled = True
        Select Case PaymentType.SelectedIndex
            Case 0 '    نقد
                SUM_Naghd.Valid_AND_Visible(True)
                SUM_Naghd.Enabled = False
                SUM_Naghd.Value = SUM_End.Value
            Case 1 '    نسیه
                SUM_Naghd.Valid_AND_Visible(False)
                SUM_Naghd.Value = 0
            Case 2 '    نقد/نسیه
                SUM_Naghd.Valid_AND_Visible(True)
        End Select
    End Sub
    ''' <summary>
    ''' Starts with the branch field hidden and the economic number not required. Index 1 then
    ''' requires the economic number, indexes 1 and 2 show the branch field, and each index sets its
    ''' own national-code caption.
    ''' </summary>
    Private Sub ShakhsType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerType.SelectedIndexChanged
        EconomicalNumber.Valid_AND_Visible(False)
        NationalCode.Visible = True
        NationalCode.Enabled = True
        EconomicalNumber.Visible = True
        Shobe_CS.Visible = False
        Select Case CustomerType.SelectedIndex
            Case 0  '   واقعی
                NationalCode.Caption = "کد ملی:"
            Case 1  '   حقوقی
                EconomicalNumber.Valid_AND_Visible(True)
                Shobe_CS.Visible = True
                NationalCode.Caption = "شناسه ملی:"
            Case 2  '    مشارکت مدنی
                NationalCode.Caption = "شناسه مدنی:"
                Shobe_CS.Visible = True
            Case 3  '   اتباع خارجی
                NationalCode.Caption = "کد اتباع:"
            Case 4 'مصرف کننده نهایی
                NationalCode.Caption = "کد ملی:"
        End Select
    End Sub
    ''' <summary>
    ''' Any edit to the cash amount reruns SMA, so SQL_Naghd_Update and the credit part use the new
    ''' figure.
    ''' </summary>
    Private Sub SUM_Naghd_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles SUM_Naghd.TextChanged
        SMA()
    End Sub
    ''' <summary>
    ''' Looks up the economic number with the tax service, using the store's key, server URL and tax
    ''' ID, and shows whatever Get_Info_Eco returns. Nothing is written back to the form.
    ''' </summary>
    Private Sub cmd_CCheck_Click(sender As Object, e As EventArgs) Handles cmd_CCheck.Click

        Dim xClsSt As New Z_Models.S_Store
        If Data_Get(xClsSt, Code_Store.Value, Nothing, Nothing) = False Then Exit Sub
        ' The same store check guards every service call in this form: without a private key, no
        ' Z_TaxCollecting is built.
        If xClsSt.PrivateKey.Value = Nothing Then
            PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید", Public_Error.Msg_Type.Warning)
            Exit Sub
        End If
        Dim Z_Send As Z_TaxCollecting = New Z_TaxCollecting(xClsSt.PrivateKey.Value, xClsSt.TaxServerURL.Value, xClsSt.TaxID.Value)
        PM_MsgBox(Z_Send.Get_Info_Eco(EconomicalNumber.Value))
    End Sub
    ''' <summary>
    ''' Loads a sheet from Import_File into the SQL table TMP_X1, then SQL_From_Excel adds its rows
    ''' to the working set for Code_Data and GU_ID. When Import_File returns Nothing, nothing
    ''' happens, and the grid refreshes only when the statement succeeds.
    ''' </summary>
    Private Sub CMD_Import_Excel_Click(sender As Object, e As EventArgs) Handles CMD_Import_Excel.Click

        Using DT As DataTable = Import_File()
            If DT Is Nothing = False Then
                ' SQL_From_Excel reads the sheet's columns as Import_File names them, F1 to F7.
                If Data_Table_To_SQL("Import_Excel_Create", "TMP_X1", DT, Nothing) = False Then Exit Sub

                Dim P As New Data_ParametrCollection
                P.Add("@Code_Data", SqlDbType.BigInt, Code_Data, False, 0)
                ' GU_ID is passed as VarChar here, while the other queries set it through
                ' NEWID_Faktor.Set_Param.
                P.Add("@NEWID_Faktor", SqlDbType.VarChar, GU_ID, False, 0)
                If Data_Data_PR(xCls_Obj_Items.SQL_From_Excel("TMP_X1"), P, 0) Then
                    SMA()
                End If
            End If
        End Using

    End Sub
    ''' <summary>
    ''' Status 4 queries the rejection's tracking code, and every other status queries the send
    ''' tracking code. A True result closes the form with DialogResult Yes.
    ''' </summary>
    Private Sub cmd_Inquiry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Inquiry.Click
        Dim xClsSt As New Z_Models.S_Store
        If Data_Get(xClsSt, Code_Store.Value, Nothing, Nothing) = False Then Exit Sub
        If xClsSt.PrivateKey.Value = Nothing Then
            PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید", Public_Error.Msg_Type.Warning)
            Exit Sub
        End If
        Dim Z_Send As Z_TaxCollecting = New Z_TaxCollecting(xClsSt.PrivateKey.Value, xClsSt.TaxServerURL.Value, xClsSt.TaxID.Value)
        Select Case xCls_Object.Send_Status.Value
            Case 4
                IS_Save = Me.InquiryReject(Z_Send, xCls_Object.Reject_Peygiry.Value)
            Case Else
                IS_Save = Me.Inquiry(Z_Send, xCls_Object.Send_Peygiry.Value)
        End Select
        If IS_Save = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Follows up a rejection by its tracking code. The service fills Daryafteh_Serial by
    ''' reference. Nothing sets Status_Type.Ebtal. A busy or NOT_FOUND answer sets status 4, so
    ''' cmd_Inquiry stays available. Any other text is an error that sets status 2 and returns
    ''' False. The string returned by InquiryByReferenceId is not used.
    ''' </summary>
    Public Function InquiryReject(Z_Send As Z_TaxCollecting, Send_Peygiry As String) As Boolean
        Dim Daryafteh_Serial As String = Nothing
        Dim Erorr As String
        Erorr = Z_Send.InquiryByReferenceId(Send_Peygiry, Daryafteh_Serial)
        Dim P As New Data_ParametrCollection

        ' In VB, comparing a String with = Nothing is also True for an empty string, so an empty
        ' answer counts as success.
        If Daryafteh_Serial = Nothing Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Z_Models.MVC_Classes.Status_Type.Ebtal), P, 0)
            PM_MsgBox("ارسال به سامانه با موفقیت انجام شد")
            Return True

        ElseIf Daryafteh_Serial = "PROGRESS_IN" OrElse Daryafteh_Serial = "IN_PROGRESS" Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, 4), P, 0)
            PM_MsgBox("سامانه مشغول است - دوباره استعلام کنید", Public_Error.Msg_Type.Warning)
            Return True

        ElseIf Daryafteh_Serial = "NOT_FOUND" Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, 4), P, 0)
            PM_MsgBox("NOT_FOUND" & vbCrLf & "اطلاعات در سامانه دارایی وجود ندارد" & vbCrLf & "کارپوشه را چک کنید، بعضی مواقع ممکن است 24 ساعت زمان ببرد" & vbCrLf & "در صورت عدم وجود در کارپوشه دوباره ارسال کنید" & vbCrLf, Public_Error.Msg_Type.Warning)
            Return True
        Else

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, 2), P, 0)
            PM_MsgBox("خطا: " + Daryafteh_Serial, Public_Error.Msg_Type.Err)
            Return False

        End If

    End Function
    ''' <summary>
    ''' Same flow as InquiryReject for a sent invoice, but the status codes are offset by 7 when
    ''' Send_Status is above 6, so first submissions use 1 to 3 and resubmissions 8 to 10. Example:
    ''' a correction at status 7 that comes back accepted gets 7 + 2 = 9, which L_Data handles like
    ''' 2. An error gets 10, which falls to Case Else and offers sending again.
    ''' </summary>
    Public Function Inquiry(Z_Send As Z_TaxCollecting, Send_Peygiry As String) As Boolean
        Dim Daryafteh_Serial As String = Nothing
        Dim Erorr As String
        Erorr = Z_Send.InquiryByReferenceId(Send_Peygiry, Daryafteh_Serial)
        Dim P As New Data_ParametrCollection
        Dim Status As Long = 0
        ' Read from xCls_Object, so the offset follows the status the form last loaded, not the
        ' one cmd_Send just saved.
        If xCls_Object.Send_Status.Value > 6 Then Status = 7
        If Daryafteh_Serial = Nothing Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Status + 2), P, 0)
            PM_MsgBox("ارسال به سامانه با موفقیت انجام شد")
            Return True

        ElseIf Daryafteh_Serial = "PROGRESS_IN" Then

            ' Both busy spellings and NOT_FOUND store the pending code (1 or 8) and still return
            ' True, so the caller closes the form.
            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Status + 1), P, 0)
            PM_MsgBox("سامانه مشغول است - دوباره استعلام کنید", Public_Error.Msg_Type.Warning)
            Return True

        ElseIf Daryafteh_Serial = "IN_PROGRESS" Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Status + 1), P, 0)
            PM_MsgBox("سامانه مشغول است - دوباره استعلام کنید", Public_Error.Msg_Type.Warning)
            Return True

        ElseIf Daryafteh_Serial = "NOT_FOUND" Then

            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Status + 1), P, 0)
            PM_MsgBox("NOT_FOUND" & vbCrLf & "اطلاعات در سامانه دارایی وجود ندارد" & vbCrLf & "کارپوشه را چک کنید، بعضی مواقع ممکن است 24 ساعت زمان ببرد" & vbCrLf & "در صورت عدم وجود در کارپوشه دوباره ارسال کنید" & vbCrLf, Public_Error.Msg_Type.Warning)
            Return True
        Else

            ' An error stores 3 or 10; this is the only path that returns False.
            Data_Data_PR(xCls_Object.SQL_Update_Status(Code_Data, Status + 3), P, 0)
            PM_MsgBox("خطا: " + Daryafteh_Serial, Public_Error.Msg_Type.Err)
            Return False

        End If
    End Function
    ''' <summary>
    ''' Sends what is stored in the database, not the controls. The form is saved first through
    ''' S_Data, then the header and each item are re-read by Code_Data before Send_Faktor. A failed
    ''' read stops before the confirmation question, and nothing is sent without a Yes.
    ''' </summary>
    Private Sub cmd_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Send.Click
        Dim Result_Save As Boolean
        Dim Code_Data_IDENTITY As Double
        S_Data(Code_Data_IDENTITY, Result_Save)
        If Result_Save = False Then Exit Sub
        '-------------------------------
        Dim xClsSt As New Z_Models.S_Store
        If Data_Get(xClsSt, Code_Store.Value, Nothing, Nothing) = False Then Exit Sub
        If xClsSt.PrivateKey.Value = Nothing Then
            PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید", Public_Error.Msg_Type.Warning)
            Exit Sub
        End If

        Dim Z_Send As Z_TaxCollecting = New Z_TaxCollecting(xClsSt.PrivateKey.Value, xClsSt.TaxServerURL.Value, xClsSt.TaxID.Value)
        '-------------------------------
        Dim xClsW_Faktor As New W_Faktor
        Dim xClsW_Faktor_Items As New W_Faktor_Items
        ' Code_Data must name a stored invoice here. Within this form, cmd_Send is shown only by
        ' L_Data, and the correction constructor hides it again.
        If Data_Get(xClsW_Faktor, Code_Data, Nothing, Nothing) = False Then Exit Sub
        Dim P As New Data_ParametrCollection
        xCls_Obj_Items.Code_W_Faktor.Set_Param(P, Code_Data, False)
        Dim xTable As New DataTable
        If Data_Data_PR(xClsW_Faktor_Items.Z_Name_Table, xTable, xClsW_Faktor_Items.SQL_Select_ID(), P, Nothing) = False Then Exit Sub
        '-----------------------------------------------------------------------
        Dim xListItems As New List(Of W_Faktor_Items)
        ' Items are read one by one so Send_Faktor gets full W_Faktor_Items objects; a single
        ' failed read cancels the whole send.
        For I As Integer = 0 To xTable.Rows.Count - 1
            Dim xClsItem As New W_Faktor_Items
            If Data_Get(xClsItem, xTable.Rows(I).Item(0), Nothing, Nothing) = False Then Exit Sub
            xListItems.Add(xClsItem)
        Next
        '------------------------------------------------------------------
        If PM_MsgBox("ایا مایل به ارسال اطلاعات به سامانه جامع مودیان مالیاتی هستید؟", Public_Error.Msg_Type.Question) <> MsgBoxResult.Yes Then Exit Sub
        Dim Erorr As String = Nothing
        Dim Send_Peygiry As String
        Dim Send_Serial As String = Nothing
        ' Send_Faktor returns the tracking code and fills Send_Serial and Erorr by reference. An
        ' empty tracking code counts as failure, and only the error is shown.
        Send_Peygiry = Z_Send.Send_Faktor(xClsSt.TaxID.Value, xClsSt.Code_Eghtesadi.Value, xClsW_Faktor, xListItems, Send_Serial, Erorr)
        If Send_Peygiry = Nothing Then
            PM_MsgBox(Erorr, Public_Error.Msg_Type.Err)
        Else
            xClsW_Faktor.Send_Peygiry.Value = Send_Peygiry
            xClsW_Faktor.Send_Serial.Value = Send_Serial
            ' A filled Reject_Serial marks a correction, which gets status 7 instead of 1, so
            ' Inquiry later uses the 8 to 10 range.
            If xClsW_Faktor.Reject_Serial.Value_NotNull = Nothing Then
                xClsW_Faktor.Send_Status.Value = 1
            Else
                xClsW_Faktor.Send_Status.Value = 7
            End If

            ' Stores the tracking data on the header before any inquiry, so a later cmd_Inquiry
            ' can use Send_Peygiry even if this first inquiry fails.
            If Data_Set(xClsW_Faktor, Code_Data, Nothing, Code_Data_IDENTITY) = True Then
                PM_MsgBox("ارسال اولیه به سامانه انجام شد")
                xCls_Object.Send_Peygiry.Value = Send_Peygiry
                ' Waits three seconds on the UI thread before the first inquiry; the form does not
                ' respond during that time.
                Threading.Thread.Sleep(3000)
                IS_Save = Inquiry(Z_Send, Send_Peygiry)
                If IS_Save = True Then
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Me.Close()
                Else
                    ' On an error answer, the form stays open with only the inquiry button offered
                    ' instead of closing.
                    cmd_Inquiry.Visible = True
                    cmd_Send.Visible = False
                    CmdSave.Visible = False
                    CmdSave2.Visible = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills customer details from S_Customer only when CustomerName is empty and a nonzero code is
    ''' chosen, so details already typed or loaded are not overwritten.
    ''' </summary>
    Private Sub Code_S_Customer_Z_Change(sender As Object) Handles Code_S_Customer.Z_Change
        If CustomerName.Value <> Nothing Then Exit Sub
        If Code_S_Customer.Value = 0 Then Exit Sub
        Dim xCls As New S_Customer
        If Data_Get(xCls, Code_S_Customer.Value, Nothing, Nothing) = False Then Exit Sub
        CustomerType.Value = xCls.CustomerType.Value_NotNull
        CustomerName.Value = xCls.CustomerName.Value_NotNull
        PostalCode.Value = xCls.PostalCode.Value_NotNull
        NationalCode.Value = xCls.NationalCode.Value_NotNull
        Shobe_CS.Value = xCls.Shobe_CS.Value_NotNull
        ' The economic number takes the customer's NationalCode value.
        EconomicalNumber.Value = xCls.NationalCode.Value_NotNull
    End Sub
End Class
