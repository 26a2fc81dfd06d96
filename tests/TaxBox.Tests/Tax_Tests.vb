Imports TaxBox
Imports TaxBox.Z_Models

''' <summary>
''' The taxpayers' system jobs (send, inquiry, cancel, return, revoke, key check) through the
''' program's forms, against the tax office stand-in in a folder of the test's own. Store 1 holds
''' the memory id A1B2C3 registered there with its key.
''' </summary>
Public Class Tax_Tests
    Inherits Program_Test

    ''' <summary>
    ''' The tax office's folder lives inside the test's own folder, so Dispose removes it too.
    ''' </summary>
    Private ReadOnly Server As String = Path.Combine(Folder, "taxoffice")

    Public Sub New()
        ' Register returns the key. The name given here is what the key check in the last test
        ' reports.
        Dim Key As String = TaxCollect.TaxServer.Register(Server, "A1B2C3", "10101010101", "10101010101", "فروشگاه نمونه")
        Dim Store As New S_Store
        Assert.True(Public_Data.Data_Get(Store, 1))
        ' As the store form reads a key file: its lines joined with no separator.
        Store.PrivateKey.Value = Key.Replace(vbLf, "")
        ' Store 1 is read from the seeded data and saved back under the same key, with the tax
        ' office's location, memory id and economic code.
        Store.TaxServerURL.Value = Server
        Store.TaxID.Value = "A1B2C3"
        Store.Code_Eghtesadi.Value = "10101010101"
        Assert.True(Public_Data.Data_Set(Store, 1))
        ' Product 1 has an Sku and product 2 has none, which the refusal test uses.
        Add_Product(1, "2710000138624")
        Add_Product(2, Nothing)
    End Sub

    ''' <summary>
    ''' Unlike the other files, this save passes no key argument to Data_Set.
    ''' </summary>
    Private Shared Sub Add_Product(Code As Long, Sku As String)
        Dim P As New P_Product
        P.Code_Product.Value = Code
        P.Name_Product.Value = "کالا " & Code
        P.Sku.Value = Sku
        P.Code_P_MeasurementUnits.Value = 1
        P.Status.Value = 1
        Assert.True(Public_Data.Data_Set(P))
    End Sub

    ''' <summary>An unsent cash invoice of store 1 with one line: 3 x 1000, discount 200, VAT 9%.</summary>
    Private Shared Function Add_Invoice(Code_Product As Long) As Long
        ' Line amounts: 3 x 1000 = 3000, less discount 200 = 2800, VAT 9% of 2800 = 252, total
        ' 3052. SUM_End on the header matches that total.
        Dim F As New W_Faktor
        F.NEWID_Faktor.Value = Public_Main.Get_GUID(100)
        ' SQL_MAX_SN gives the next serial number, max plus one. Val turns the result into a
        ' number.
        F.SN_Factor.Value = Val(Public_Data.Data_Find_Data_PR(F.SQL_MAX_SN(), Nothing))
        F.FaktorType.Value = 1
        F.Olgo.Value = 0
        F.CustomerType.Value = 4
        F.PaymentType.Value = 0
        F.Date_W_Faktor.Value = "1403/05/12"
        F.Date_W_Create.Value = "1403/05/12"
        F.Code_Store.Value = 1
        F.SUM_End.Value = 3052
        F.Send_Status.Value = 0
        F.Status.Value = 1
        Dim Code As Double
        Assert.True(Public_Data.Data_Set(F, 0, Nothing, Code))
        Dim I As New W_Faktor_Items
        I.Code_W_Faktor.Value = Code
        I.Code_Product.Value = Code_Product
        I.Code_P_MeasurementUnits.Value = 1
        I.Num_Factor.Value = 3
        I.Price.Value = 1000
        I.Price_Dis.Value = 200
        I.Tax_Rate.Value = 9
        I.Tax_Price.Value = 252
        I.SUM_Price.Value = 3052
        Assert.True(Public_Data.Data_Set(I))
        Return CLng(Code)
    End Function

    ''' <summary>
    ''' Reads the invoice again from the database, so the statuses the forms wrote are seen and not
    ''' a stale copy.
    ''' </summary>
    Private Shared Function Invoice(Code As Long) As W_Faktor
        Dim F As New W_Faktor
        Assert.True(Public_Data.Data_Get(F, Code))
        Return F
    End Function

    ''' <summary>Opens the invoice and presses "send to the tax office", as a user would.</summary>
    Private Shared Sub Send(Code As Long)
        ' The send button must show for an unsent invoice. The pump after the click lets the send
        ' finish and its message box be answered.
        Dim Form As New Form_W_Faktor(Code)
        Form.Show()
        Pump()
        Assert.True(Form.cmd_Send.Visible)
        Form.cmd_Send.PerformClick()
        Pump()
    End Sub

    <Fact>
    Public Sub An_invoice_sent_and_inquired_is_accepted()
        Dim Code As Long = Add_Invoice(1)
        Send(Code)
        Dim F As W_Faktor = Invoice(Code)
        ' After the send, status 2 and a serial starting with the store's memory id mark the
        ' invoice as accepted.
        Assert.Equal(2, CInt(F.Send_Status.Value))
        Assert.StartsWith("A1B2C3", CStr(F.Send_Serial.Value))
        Assert.Contains("ارسال به سامانه با موفقیت انجام شد", Messages)
    End Sub

    <Fact>
    Public Sub An_invoice_the_system_refuses_reaches_the_error_status_with_its_reason()
        ' Product 2 has no tax office product id (Sku).
        Dim Code As Long = Add_Invoice(2)
        Send(Code)
        ' Status 3 follows a refusal. The message must name the sstid field that product 2 lacks.
        Assert.Equal(3, CInt(Invoice(Code).Send_Status.Value))
        Assert.Contains(Messages, Function(M) M.Contains("خطا: ") AndAlso M.Contains("sstid"))
    End Sub

    <Fact>
    Public Sub A_cancelled_invoice_is_cancelled_on_the_system_and_can_not_be_cancelled_twice()
        Dim Code As Long = Add_Invoice(1)
        Send(Code)
        ' The first cancel returns True, sets the cancelled status and stores a serial and a
        ' tracking code. A second call on the same invoice returns False with a message.
        Assert.True(Form_List_Option.Option_W_Faktor_Ebtal(Code))
        Dim F As W_Faktor = Invoice(Code)
        Assert.Equal(CInt(MVC_Classes.Status_Type.Ebtal), CInt(F.Send_Status.Value))
        Assert.StartsWith("A1B2C3", CStr(F.Reject_Serial.Value))
        Assert.NotEqual("", CStr(F.Reject_Peygiry.Value))
        Assert.Contains("ابطال با موفقیت انجام شد", Messages)
        Assert.False(Form_List_Option.Option_W_Faktor_Ebtal(Code))
        Assert.Contains("فاکتور قابل ابطال نمی باشد", Messages)
    End Sub

    <Fact>
    Public Sub A_returned_invoice_is_superseded_by_its_copy_which_is_sent_as_a_return()
        Dim Code As Long = Add_Invoice(1)
        Send(Code)
        Dim Serial As String = CStr(Invoice(Code).Send_Serial.Value)
        ' What Option_W_Faktor_Return opens for an accepted invoice: the corrective copy, saved.
        Dim Copy As New Form_W_Faktor(Code, True, True)
        ' Saving the copy moves the original to 6. The copy is the newest row, found by
        ' MAX(Code_W_Faktor), at status 7, with the original's send serial as its Reject_Serial.
        ' Sending it gives 9.
        Copy.Show()
        Pump()
        Copy.CmdSave.PerformClick()
        Pump()
        Assert.Equal(6, CInt(Invoice(Code).Send_Status.Value))
        Dim Code_Copy As Long = CLng(Public_Data.Data_Find_Data_PR("SELECT MAX(Code_W_Faktor) FROM W_Faktor", Nothing))
        Dim F As W_Faktor = Invoice(Code_Copy)
        Assert.Equal(7, CInt(F.Send_Status.Value))
        Assert.Equal(Serial, CStr(F.Reject_Serial.Value))
        Send(Code_Copy)
        Assert.Equal(9, CInt(Invoice(Code_Copy).Send_Status.Value))
    End Sub

    <Fact>
    Public Sub Revoke_records_are_sent_and_inquired_to_cancelled()
        Dim Store As New S_Store
        Assert.True(Public_Data.Data_Get(Store, 1))
        ' A direct client with the store's key submits the second revoke outside the forms, so
        ' that its tracking code can be stored at status 4.
        Dim Z As New Z_TaxCollecting(Store.PrivateKey.Value, Server, "A1B2C3")
        Dim Serials As New List(Of String)
        For Each Code As Long In {Add_Invoice(1), Add_Invoice(1)}
            Send(Code)
            Serials.Add(CStr(Invoice(Code).Send_Serial.Value))
        Next
        ' The first is made, saved and sent from the revoke form; the second was sent and left at 4
        ' (the system was busy) and is inquired again.
        Dim Form As New Form_W_Revoke()
        Form.Show()
        Pump()
        Form.Code_Store.Value = 1
        Form.Serial_For_Revoke.Value = Serials(0)
        Form.CmdSave.PerformClick()
        Pump()
        Dim Codes As New List(Of Long) From {CLng(Public_Data.Data_Find_Data_PR("SELECT MAX(Code_W_Revoke) FROM W_Revoke", Nothing))}
        ' The saved revoke is reused as a template: new serial, status 4 and tracking code. It is
        ' saved with key 0 as a further record, whose key comes back in Pending_Code.
        Dim Pending As New W_Revoke
        Assert.True(Public_Data.Data_Get(Pending, Codes(0)))
        Pending.Serial_For_Revoke.Value = Serials(1)
        Pending.Send_Status.Value = 4
        Pending.Send_Peygiry.Value = Z.Revoke_Faktor("A1B2C3", "10101010101", 0, 1, 2, "1403/05/13", Serials(1), Nothing, Nothing)
        Dim Pending_Code As Double
        Assert.True(Public_Data.Data_Set(Pending, 0, Nothing, Pending_Code))
        Codes.Add(CLng(Pending_Code))
        ' The first record is sent from its form and the second only inquired. Both must end at
        ' the cancelled status.
        Form = New Form_W_Revoke(Codes(0))
        Form.Show()
        Pump()
        Form.cmd_Send.PerformClick()
        Pump()
        Form = New Form_W_Revoke(Codes(1))
        Form.Show()
        Pump()
        Form.cmd_Inquiry.PerformClick()
        Pump()
        For Each Saved As Long In Codes
            Dim R As New W_Revoke
            Assert.True(Public_Data.Data_Get(R, Saved))
            Assert.Equal(CInt(MVC_Classes.Status_Type.Ebtal), CInt(R.Send_Status.Value))
        Next
    End Sub

    <Fact>
    Public Sub The_store_forms_key_check_shows_the_registered_taxpayer_or_why_the_key_fails()
        Dim Form As New Form_S_Store(1)
        Form.Show()
        Pump()
        ' The key check runs from TabPage3 with the registered national id. It runs first with the
        ' store's memory id, then with an id the tax office does not know.
        Form.Code_Meli.Value = "10101010101"
        Form.TabControl1.SelectedTab = Form.TabPage3
        Pump()
        Form.cmd_CCheck.PerformClick()
        Pump()
        Form.TaxID.Value = "ZZZZZZ"
        Form.cmd_CCheck.PerformClick()
        Pump()
        Assert.Contains(Messages, Function(M) M.Contains("فروشگاه نمونه"))
        Assert.Contains(Messages, Function(M) M.Contains("ZZZZZZ") AndAlso M.Contains("not registered"))
    End Sub
End Class
