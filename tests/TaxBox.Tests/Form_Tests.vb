Imports TaxBox
Imports TaxBox.Z_Models
Imports TaxBox.Z_Models.MVC_Classes

''' <summary>The lists and the definition forms, driven as a user does: type, press a button, look again.</summary>
Public Class Form_Tests
    Inherits Program_Test

    ''' <summary>Shows a form, lets Fill type into it, presses Save and gives the form back.</summary>
    Private Shared Function Save(Of T As ERP.Tools.Form_Save)(F As T, Fill As Action(Of T)) As T
        ' Fill runs only after the form has been shown and Pump has run, and the form is returned
        ' only after the click and a second Pump. Callers read the form's state after that point.
        F.Show()
        Pump()
        Fill(F)
        F.CmdSave.PerformClick()
        Pump()
        Return F
    End Function

    ''' <summary>
    ''' Forms built with a row code open on that row. Tests read that row's fields back through the
    ''' returned form.
    ''' </summary>
    Private Shared Function Opened(Of T As System.Windows.Forms.Form)(F As T) As T
        F.Show()
        Pump()
        Return F
    End Function

    ''' <summary>
    ''' Table is pasted right after FROM, so it may carry a WHERE clause, as in
    ''' Count("S_User_Setting WHERE ...").
    ''' </summary>
    Private Shared Function Count(Table As String) As Integer
        Return CInt(Public_Data.Data_Find_Data_PR("SELECT COUNT(*) FROM " & Table, Nothing))
    End Function

    ''' <summary>
    ''' This is a depth-first search through nested controls. It returns the first Button whose Text
    ''' equals the given text exactly, or Nothing when no Button matches.
    ''' </summary>
    Private Shared Function Find_Button(Parent As Control, Text As String) As System.Windows.Forms.Button
        For Each C As Control In Parent.Controls
            If TypeOf C Is System.Windows.Forms.Button AndAlso C.Text = Text Then Return C
            Dim B = Find_Button(C, Text)
            If B IsNot Nothing Then Return B
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub The_settings_forms_save_what_was_typed_and_show_it_again()
        ' This country reads back as code 2, so one country row already exists before the test;
        ' the picker test finds it as code 1.
        Save(New Form_S_Country, Sub(F)
                                     F.Name_S_Country.Value = "ترکیه" : F.TwoLetterIsoCode.Value = "TR" : F.NumericIsoCode.Value = "792"
                                 End Sub)
        Dim Country = Opened(New Form_S_Country(2))
        Assert.Equal("ترکیه", Country.Name_S_Country.Value)
        Assert.Equal("792", Country.NumericIsoCode.Value)

        Save(New Form_S_City, Sub(F)
                                  F.Name_S_City.Value = "آنکارا" : F.Code_Country.Value = 2
                              End Sub)
        ' Codes come back as Double, so they are compared against 2.0.
        Assert.Equal(2.0, Opened(New Form_S_City(2)).Code_Country.Value)

        Save(New Form_S_Bank, Sub(F)
                                  F.SN_Bank.Value = "1020304050" : F.Name_Bank.Value = "ملت"
                              End Sub)
        Save(New Form_S_POS, Sub(F)
                                 F.Name_POS.Value = "کارتخوان ۱" : F.TerminalID.Value = "12345678" : F.Code_Bank.Value = 1 : F.ShortDescription.Value = "پیشخوان"
                             End Sub)
        Dim POS = Opened(New Form_S_POS(1))
        Assert.Equal("12345678", POS.TerminalID.Value)
        Assert.Equal("پیشخوان", POS.ShortDescription.Value)
        ' The POS form shows Code_Store disabled.
        Assert.False(POS.Code_Store.Enabled)

        Save(New Form_S_Cashier, Sub(F)
                                     F.Name_Cashier.Value = "علی" : F.Fame_Cashier.Value = "رضایی" : F.Price_Max.Value = "500000"
                                 End Sub)
        ' An edit updates the same row.
        Save(New Form_S_Cashier(1), Sub(F) F.Fame_Cashier.Value = "کریمی")
        ' One row after the second save shows that the edit updated row 1 and did not add a row.
        Assert.Equal(1, Count("S_Cashier"))
        Assert.Equal("کریمی", Opened(New Form_S_Cashier(1)).Fame_Cashier.Value)

        ' Store 1 is edited. The 8×8 bitmap is saved with the row and reloaded, so its Width reads
        ' back as 8.
        Save(New Form_S_Store(1), Sub(F)
                                      F.TaxID.Value = "A1B2C3" : F.TaxServerURL.Value = "/tmp/taxoffice" : F.PrivateKey.Value = "MIIEv" : F.Code_Meli.Value = "10101010101"
                                      F.Picture_Cate.Image = New Bitmap(8, 8)
                                  End Sub)
        Dim Store = Opened(New Form_S_Store(1))
        Assert.Equal("A1B2C3", Store.TaxID.Value)
        Assert.Equal("MIIEv", Store.PrivateKey.Value)
        Assert.Equal(8, Store.Picture_Cate.Image.Width)
    End Sub

    <Fact>
    Public Sub The_product_forms_save_what_was_typed_and_show_it_again()
        Save(New Form_P_MeasurementUnits, Sub(F)
                                              F.Name_P_TaxCategory.Value = "بسته" : F.Percentage.Value = "1627" : F.Status.Value = 0
                                          End Sub)
        ' The new unit is code 73: one after the 72 units already there.
        Dim Unit = Opened(New Form_P_MeasurementUnits(73))
        Assert.Equal("بسته", Unit.Name_P_TaxCategory.Value)
        Assert.Equal(0, Unit.Status.Value)

        Save(New Form_P_TaxCategory, Sub(F)
                                         F.Name_P_TaxCategory.Value = "معاف" : F.Percentage.Value = "0" : F.Status.Value = 0
                                     End Sub)
        ' The new tax category is code 2, so one category existed before it.
        Assert.Equal(0, Opened(New Form_P_TaxCategory(2)).Status.Value)

        Save(New Form_P_Category, Sub(F) F.Name_P_Category.Value = "لبنیات")
        Save(New Form_P_Category, Sub(F)
                                      F.Name_P_Category.Value = "شیر" : F.Code_Category_Parent.Value = 1
                                  End Sub)
        ' The first category saved gets code 1 and the second gets code 2, with parent 1.
        Dim Category = Opened(New Form_P_Category(2))
        Assert.Equal("شیر", Category.Name_P_Category.Value)
        Assert.Equal(1.0, Category.Code_Category_Parent.Value)

        Save(New Form_P_Product, Sub(F)
                                     F.Name_Product.Value = "شیر کم چرب" : F.Sku.Value = "2710000012345" : F.Price.Value = "45000"
                                     F.Code_P_Category.Value = 2 : F.Code_P_MeasurementUnits.Value = 73
                                 End Sub)
        Dim Product = Opened(New Form_P_Product(1))
        Assert.Equal("شیر کم چرب", Product.Name_Product.Value)
        Assert.Equal(73.0, Product.Code_P_MeasurementUnits.Value)
        ' Code_P_TaxCategory was never typed on the product form, yet it reads back as 1.
        Assert.Equal(1.0, Product.Code_P_TaxCategory.Value)

        Save(New Form_W_Provider, Sub(F)
                                      F.Name_Provider.Value = "پخش البرز" : F.Gender.Value = 1 : F.ShortDescription.Value = "تهران"
                                  End Sub)
        Dim Provider = Opened(New Form_W_Provider(1))
        Assert.Equal(1, Provider.Gender.Value)
        Assert.Equal("تهران", Provider.ShortDescription.Value)
        ' An edit keeps the date the supplier was first saved.
        Public_Data.Data_Data_PR("UPDATE W_Provider SET Date_Create = '2020-01-01'")
        Save(New Form_W_Provider(1), Sub(F) F.ShortDescription.Value = "کرج")
        Assert.Equal(#2020-01-01#, CDate(Public_Data.Data_Find_Data_PR("SELECT Date_Create FROM W_Provider", Nothing)))

        Save(New Form_S_Customer, Sub(F)
                                      F.CustomerName.Value = "علی" : F.CustomerType.Value = 1 : F.Code_S_City.Value = 1
                                  End Sub)
        Dim Customer = Opened(New Form_S_Customer(1))
        Assert.Equal(1, Customer.CustomerType.Value)
        ' Code_Store was not typed either, yet the customer reads back with store 1.
        Assert.Equal(1.0, Customer.Code_Store.Value)
    End Sub

    <Fact>
    Public Sub An_empty_required_field_refuses_the_save()
        Dim City = Save(New Form_S_City, Sub(F) F.Name_S_City.Value = "آنکارا")
        Dim Product = Save(New Form_P_Product, Sub(F)
                                                   F.Name_Product.Value = "ماست" : F.Code_P_Category.Value = 0
                                               End Sub)
        ' A field on another tab page brings its page forward, so its balloon shows.
        Dim Store = Save(New Form_S_Store, Sub(F) F.Name_Store.Value = "شعبه ۲")
        ' A refused save leaves each form open.
        Assert.True(City.Visible AndAlso Product.Visible AndAlso Store.TaxID.Visible)
        ' Each count equals the rows that were there before the saves, so none of the three
        ' refused saves wrote a row.
        Assert.Equal(1, Count("S_City"))
        Assert.Equal(0, Count("P_Product"))
        Assert.Equal(1, Count("S_Store"))
    End Sub

    ''' <summary>Saves user Code (0 for a new one); Pass Nothing keeps the password, Rights Nothing the ticks shown.</summary>
    Private Shared Function Save_User(Code As Double, Name As String, Pass As String, Rights As Integer(), Optional Level As Integer = 5) As Form_S_User_Setting
        Return Save(New Form_S_User_Setting(Code), Sub(F)
                                                       F.User_Name.Value = Name : F.Fame_User.Value = "کریمی" : F.Level_U.Value = Level
                                                       ' Ticking CHB_Pass enables the password boxes. When
                                                       ' it is not ticked, the stored hash is kept, as the
                                                       ' edit test below shows.
                                                       If Pass IsNot Nothing Then F.CHB_Pass.Checked = True : F.Pass1.Value = Pass : F.Pass2.Value = Pass
                                                       If Rights Is Nothing Then Exit Sub
                                                       For Each R As DataRow In CType(F.MSH.Grid.DataSource, DataTable).Rows
                                                           ' Each grid row is one right, keyed by Fild1. Its
                                                           ' "..." column holds the tick, which is set when
                                                           ' Rights contains that key.
                                                           R("...") = Rights.Contains(CInt(R("Fild1")))
                                                       Next
                                                   End Sub)
    End Function

    ''' <summary>Signs in as the program does at login (False when refused).</summary>
    Private Shared Function Sign_In(Name As String, Pass As String) As Boolean
        ' The previous user's access lists are cleared before the check. Without this, a refused
        ' sign-in would leave the earlier user's rights in force.
        Public_CLasse.E_Users.Z_Form_Access.Clear()
        Public_CLasse.E_Users.Z_ENC_Acces = New String() {}
        If Not Public_Main.PM_User_Check(Name, Pass) Then Return False
        ' The form rights are loaded only after PM_User_Check accepts the user.
        Public_CLasse.E_Users.Load_Form_Class()
        Return True
    End Function

    Private Shared Sub Assert_View_Only(Name As String, Pass As String)
        Assert.True(Sign_In(Name, Pass))
        Dim L = Opened(New Form_List(Table_Type.MT_P_Product))
        Assert.True(L.MSH.Visible)
        ' View-only access means the grid is visible while New, Edit, Delete and Print are all
        ' hidden.
        Assert.False(L.CmdNew.Visible OrElse L.CmdEdit.Visible OrElse L.cmdDelete.Visible OrElse L.cmdPrint.Visible)
        L.Dispose()
        ' Signing back in as admin lets the following steps run with full rights.
        Assert.True(Sign_In("admin", "admin"))
    End Sub

    <Fact>
    Public Sub A_user_given_only_view_sees_the_list_without_its_buttons_and_keeps_the_rights_through_edits()
        Dim Tree As DataTable = Opened(New Form_S_User_Setting).MSH.Grid.DataSource
        ' A group row has no Fild3, while the product list row carries its table type in Fild1 and
        ' Category.TaxBox in Fild3.
        Assert.Contains(Tree.Rows.Cast(Of DataRow), Function(R) R("Fild2").ToString() = "کالا و انبار" AndAlso IsDBNull(R("Fild3")))
        Assert.Contains(Tree.Rows.Cast(Of DataRow), Function(R) CInt(R("Fild1")) = Table_Type.MT_P_Product AndAlso CInt(R("Fild3")) = Category.TaxBox)

        ' The new user gets only right 1130, and the next check shows that this gives the product
        ' list without its buttons.
        Save_User(0, "u1", "p1", {1130})
        Assert_View_Only("u1", "p1")
        ' Saved with the password boxes disabled: the hash stays.
        Dim Hash As String = CStr(Public_Data.Data_Find_Data_PR("SELECT ID_S FROM S_User_Setting WHERE Code_User = 2", Nothing))
        Save(New Form_S_User_Setting(2), Sub(F) F.Email_User.Value = "u1@shop.ir")
        Assert.Equal(Hash, CStr(Public_Data.Data_Find_Data_PR("SELECT ID_S FROM S_User_Setting WHERE Email_User = 'u1@shop.ir'", Nothing)))
        Assert_View_Only("u1", "p1")
        ' Rights set to Nothing keep the ticks the form shows, so a password change keeps the
        ' view-only right. Only the old password stops working.
        Save_User(2, "u1", "p2", Nothing)
        Assert.False(Sign_In("u1", "p1"))
        Assert_View_Only("u1", "p2")
    End Sub

    <Fact>
    Public Sub The_user_form_refuses_a_taken_name_and_a_cashier_of_another_store()
        ' The name admin is already taken, so the save is refused and the table keeps its single
        ' user.
        Save_User(0, "admin", "p1", {})
        Assert.Equal(1, Count("S_User_Setting"))

        Save(New Form_S_Store, Sub(F)
                                   F.Name_Store.Value = "شعبه ۲" : F.TaxID.Value = "A2" : F.Code_Meli.Value = "10101010102" : F.TaxServerURL.Value = "/tmp" : F.PrivateKey.Value = "K"
                               End Sub)
        Save(New Form_S_Cashier, Sub(F)
                                     F.Name_Cashier.Value = "صندوق" : F.Fame_Cashier.Value = "دوم" : F.Code_Store.Value = 2
                                 End Sub)
        Dim U = Save(New Form_S_User_Setting, Sub(F)
                                                  F.User_Name.Value = "u2" : F.Fame_User.Value = "کریمی" : F.Level_U.Value = 4
                                                  F.Pass1.Value = "p" : F.Pass2.Value = "p" : F.Code_Cashier.Value = 1
                                              End Sub)
        ' Cashier 1 belongs to store 2, but the form's store is not 2, so the save is refused with
        ' this one message.
        Assert.Equal("شعبه و صندوق همخوانی ندارد", Messages.Single())
        Assert.Equal(1, Count("S_User_Setting"))
        U.Code_Store.Value = 2
        ' The refused form is still open, so setting its store to 2 and clicking Save again saves
        ' the user.
        U.CmdSave.PerformClick()
        Assert.Equal(1, Count("S_User_Setting WHERE Code_Cashier = 1 AND Code_Store = 2"))
    End Sub

    <Fact>
    Public Sub A_list_finds_by_text_and_by_number_limits_sorts_edits_and_deletes()
        Dim L = Opened(New Form_List(Table_Type.MT_P_Units))
        ' The unit list opens with all 72 units.
        Assert.Equal(72, L.MSH.RowCount)
        Dim Find = Find_Button(L.MSH, "جستجو")
        L.MSH.txt_Find.Text = "گرم"
        ' Index 1 of the find box searches by name text. Index 0 searches by code.
        L.MSH.CMB_Find.SelectedIndex = 1
        Find.PerformClick()
        Assert.Equal(3, L.MSH.RowCount)
        L.MSH.txt_Find.Text = "5"
        L.MSH.CMB_Find.SelectedIndex = 0
        Find.PerformClick()
        ' Code "5" finds 1 row, not the 16 codes from 1 to 72 that contain a 5 (5, 15, 25, 35, 45,
        ' 50–59, 65). So the number column is matched by value.
        Assert.Equal(1, L.MSH.RowCount)
        L.MSH.txt_Find.Text = ""
        L.MSH.TOPCOUNT.SelectedIndex = 0
        ' Clearing the find text and choosing the first row limit shows 25 rows, and the first of
        ' them is code 72, the highest.
        Assert.Equal(25, L.MSH.RowCount)
        Assert.Equal(72, CInt(L.MSH.CurrentValue(0)))
        Find_Button(L.MSH, "نزولی").PerformClick()
        L.MSH.CurrentRowIndex = 0
        ' After the sort button is clicked, row 0 holds code 1.
        Assert.Equal(1, CInt(L.MSH.CurrentValue(0)))

        ' Edit (a double-click) opens the form on the row; its save reloads the list.
        Dim Shown As String = Nothing
        ' The handler runs on the form that Edit opens. It records the name that the form showed
        ' and then saves a new name.
        On_Dialog(Of Form_P_MeasurementUnits)(Sub(F)
                                                  Shown = F.Name_P_TaxCategory.Value
                                                  F.Name_P_TaxCategory.Value = "لنگه بار"
                                                  F.CmdSave.PerformClick()
                                              End Sub)
        L.CmdEdit.PerformClick()
        Assert.Equal("لنگه", Shown)
        L.MSH.CurrentRowIndex = 0
        ' Row 0 showing the new name proves that the form's save reloaded the list.
        Assert.Equal("لنگه بار", L.MSH.CurrentValue(1))

        L.CMS_MSH.Show(L, 10, 10)
        ' The menu is shown first because ToolStrip items report Visible as False while their menu
        ' is closed.
        Assert.True(L.TMI_Delete.Visible AndAlso L.TMI_Print.Visible)
        L.CMS_MSH.Close()
        L.cmdDelete.PerformClick()
        Assert.Equal(71, Count("P_MeasurementUnits"))
        ' Delete removed row 0 (code 1), so 71 units remain and the reloaded list's current row is
        ' code 2.
        Assert.Equal(2, CInt(L.MSH.CurrentValue(0)))
    End Sub

    <Fact>
    Public Sub Pickers_name_a_typed_code_find_a_typed_name_and_pick_from_their_list()
        Dim City = Opened(New Form_S_City)
        ' The form is activated so that the Focus calls below move focus; leaving a box is what
        ' triggers its look-up.
        City.Activate()
        Dim Boxes = City.Code_Country.Controls.OfType(Of TextBox)().ToList()
        Dim List_Button = City.Code_Country.Controls.OfType(Of System.Windows.Forms.Button)().Single()
        Boxes(1).Focus()
        Boxes(1).Text = "1"
        City.Name_S_City.Focus()
        ' Boxes(1) takes the code and Boxes(0) the name. Leaving the code box fills in the name of
        ' country 1.
        Assert.Equal("ایران", Boxes(0).Text)
        City.Code_Country.Value = 0
        Boxes(0).Focus()
        Boxes(0).Text = "ایر"
        City.Name_S_City.Focus()
        ' Part of a name in the name box, on leaving, finds country 1.
        Assert.Equal(1.0, City.Code_Country.Value)

        City.Code_Country.Value = 0
        ' Select in the list picks its current row, which gives country 1.
        On_Dialog(Of Form_List)(Sub(F) F.cmdSelect.PerformClick())
        List_Button.PerformClick()
        Assert.Equal(1.0, City.Code_Country.Value)

        Save(New Form_P_Category, Sub(F) F.Name_P_Category.Value = "لبنیات")
        Save(New Form_P_Category, Sub(F)
                                      F.Name_P_Category.Value = "شیر" : F.Code_Category_Parent.Value = 1
                                  End Sub)
        Dim Category = Opened(New Form_P_Category)
        On_Dialog(Of ERP.Tools.frm_ERP_Tree)(Sub(F)
                                                 Dim Tree = F.Controls.OfType(Of TreeView)().Single()
                                                 ' The first child of the first tree node is category
                                                 ' 2, under category 1.
                                                 Tree.SelectedNode = Tree.Nodes(0).Nodes(0)
                                                 Find_Button(F, "انتخاب").PerformClick()
                                             End Sub)
        Category.Code_Category_Parent.Controls.OfType(Of System.Windows.Forms.Button)().Single().PerformClick()
        Assert.Equal(2.0, Category.Code_Category_Parent.Value)

        Dim Codes As New List(Of Long), Names As New List(Of String)
        ' Select with nothing checked keeps the picker open; closing it then picks nothing.
        On_Dialog(Of Form_List)(Sub(F)
                                    F.cmdSelect.PerformClick()
                                    F.Close()
                                End Sub)
        ' Nothing was checked, so the picker returns 0.
        Assert.Equal(0.0, Public_SMA.SMA_Show(Table_Type.S_Store, , True, True, Codes, Names))
        On_Dialog(Of Form_List)(Sub(F)
                                    F.MSH.Grid.GetDataRows()(0).Cells(0).Value = True
                                    F.cmdSelect.PerformClick()
                                End Sub)
        ' With one row checked, the picker returns 1 and fills Codes and Names with store 1.
        Assert.Equal(1.0, Public_SMA.SMA_Show(Table_Type.S_Store, , True, True, Codes, Names))
        Assert.Equal({1L}, Codes)
        Assert.Equal({"فروشگاه مرکزی"}, Names)
    End Sub

    <Fact>
    Public Sub An_invoice_is_deleted_only_while_it_is_raw_or_a_return()
        For Each Status In {2, 7}
            Dim F As New W_Faktor
            ' Each invoice needs its own GUID. SN_Factor is set equal to the status only so that
            ' the two invoices differ.
            F.NEWID_Faktor.Value = Public_Main.Get_GUID(100)
            F.SN_Factor.Value = Status
            F.Date_W_Faktor.Value = "1403/05/12"
            F.Code_Store.Value = 1
            F.Send_Status.Value = Status
            Assert.True(Public_Data.Data_Set(F))
        Next
        Dim L = Opened(New Form_List(Table_Type.MT_S_Faktor))
        For I = 1 To 2
            L.MSH.CurrentRowIndex = 0
            ' Each click deletes the current row 0.
            L.cmdDelete.PerformClick()
        Next
        Assert.Equal("امکان حذف و اصلاح فاکتورهای ارسال شده وجود ندارد", Messages.Last())
        ' After two clicks, the status-7 invoice is gone and the status-2 invoice remains, and the
        ' last message is the refusal.
        Assert.Equal(1, Count("W_Faktor WHERE Send_Status = 2"))
        Assert.Equal(1, Count("W_Faktor"))
    End Sub
End Class
