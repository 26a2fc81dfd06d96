Imports ERP.Public.EMVC

''' <summary>Goods receipt from a provider into a store; its lines are W_Input_Items.</summary>
Public Class W_Input
    Inherits MVC_Classes

    ''' <summary>
    ''' Each receipt field below is declared with the column name as its first argument. Z_Name_PK
    ''' must match one of those names; here it matches Code_W_Input.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.W_Input
        Z_Caption = "رسید انبار"
        Z_Name_Table = "W_Input"
        Z_Name_PK = "Code_W_Input"
        ' The caption is a SQL expression, not a literal. The quotes make the Persian label a SQL
        ' string, and the number is appended as text through Ltrim. For example, receipt 42 shows
        ' as the label followed by 42.
        Z_Name_Caption = "'" & "رسید شماره " & "' + Ltrim(Code_W_Input)"
        ' The receipt and its lines share this form name. Check_User_Access returns the first
        ' access entry with a matching Name, so both classes resolve to that one entry.
        Z_Name_Form = "frm_W_Input"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub

    Public Property Code_W_Input As New V_Object("Code_W_Input", "کد رسید", V_Object.DataType.Number, 0, True, V_Object.List_View_Type.Show)
    Public Property Date_W_Input As New V_Object("Date_W_Input", "تاریخ", V_Object.DataType.Date_PersianDate, 10, True, V_Object.List_View_Type.Show)
    Public Property Code_Factor As New V_Object("Code_Factor", "شماره فاکتور خرید", V_Object.DataType.Text, 100, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Fields built with this overload take a Table_Type, which names the table the stored number
    ''' refers to; here it is the provider.
    ''' </summary>
    Public Property Code_Provider As New V_Object("Code_Provider", "تامین کننده", True, Table_Type.W_Provider, V_Object.List_View_Type.Hide, True, V_Object.DataType.Number_FK)
    Public Property DateClearance As New V_Object("DateClearance", "تاریخ ترخیص", V_Object.DataType.Date_PersianDate, 10, False, V_Object.List_View_Type.Hide)
    Public Property CodeClearance As New V_Object("CodeClearance", "شماره بارنامه", V_Object.DataType.Text, 100, False, V_Object.List_View_Type.Hide)
    Public Property Code_User_Transferee As New V_Object("Code_User_Transferee", "تحویل گیرنده", False, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Number_FK)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.Text, 1000, False, V_Object.List_View_Type.Show)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.Binary, 0, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' This store reference is a Table_Type field, so it holds an S_Store code rather than a free
    ''' number.
    ''' </summary>
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.Hide, False, V_Object.DataType.Number_FK)
    Public Property Code_Picture As New V_Object("Code_Picture", "تصویر", False, Table_Type.S_Picture, V_Object.List_View_Type.Hide, True, V_Object.DataType.Number_FK)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.YesNo, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.Date_TimeOfDay, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.Date_TimeOfDay, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Number_FK)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Text, 50, True, V_Object.List_View_Type.Hide)
End Class

''' <summary>
''' Lines of a goods receipt. The receipt form edits them in the staging table Z_Name_TMP, under
''' the receipt's NEWID_Faktor, and saves them into W_Input_Items with the receipt.
''' </summary>
Public Class W_Input_Items
    Inherits MVC_Classes

    ''' <summary>
    ''' Unlike the receipt, this class sets Z_Name_TMP. SQL_From_Excel interpolates it as the target
    ''' table, so the constructor must run before that call, which holds for any instance.
    ''' </summary>
    Sub New()
        Z_Type = Table_Type.W_Input_Items
        Z_Caption = "اقلام رسید انبار"
        Z_Name_Table = "W_Input_Items"
        Z_Name_TMP = "W_Input_Items_TMP"
        Z_Name_PK = "ID_W_Input"
        Z_Name_Caption = "Ltrim(ID_W_Input)"
        ' Lines are edited on the receipt's form, not a form of their own.
        Z_Name_Form = "frm_W_Input"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub

    Public Property ID_W_Input As New V_Object("ID_W_Input", "کد", V_Object.DataType.Dt_Integer, 0, True, V_Object.List_View_Type.List_Visible)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.Dt_Guid, 0, False, V_Object.List_View_Type.List_Show)
    Public Property Code_W_Input As New V_Object("Code_W_Input", "کد رسید", True, Table_Type.W_Input, V_Object.List_View_Type.List_Show, True, V_Object.DataType.Dt_Integer)
    Public Property Code_Product As New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.List_Visible, True, V_Object.DataType.Dt_Integer)
    ''' <summary>
    ''' The quantity is a decimal. Spreadsheet quantities are cast to DECIMAL(18,4) on import, so a
    ''' value like 2.5 is kept rather than rounded to a whole count.
    ''' </summary>
    Public Property Num_Factor As New V_Object("Num_Factor", "مقدار", V_Object.DataType.Dt_Decimal, 0, True, V_Object.List_View_Type.List_Visible)
    ''' <summary>
    ''' On import the price is copied from the product row, not read from the spreadsheet.
    ''' </summary>
    Public Property Price As New V_Object("Price", "قیمت", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Visible)

    ''' <summary>
    ''' Copies spreadsheet rows from Table_N into the staging table for the receipt @Code_Data under
    ''' @NEWID_Faktor: the product whose Gtin is the row's BarcodeCol, NumCol as the quantity and the
    ''' product's price. Rows whose barcode names no product are left out.
    ''' </summary>
    Function SQL_From_Excel(Table_N As String, BarcodeCol As String, NumCol As String) As String
        ' The product object is used only for its table and column names in the query text.
        Dim xP As New P_Product
        ' The returned text binds nothing. The caller must supply @NEWID_Faktor and @Code_Data
        ' when it runs it. With Table_N "Sheet1", BarcodeCol "Barcode" and NumCol "Qty", the query
        ' reads FROM [Sheet1] X and joins on X.[Barcode]. Two spreadsheet rows with one barcode
        ' give two lines, and a product Gtin held by several products gives one line per product.
        ' A non-numeric quantity makes the CAST fail for the whole INSERT.
        Return $"INSERT INTO {Z_Name_TMP} ({NEWID_Faktor.DB_Name}, {Code_W_Input.DB_Name}, {Code_Product.DB_Name}, {Num_Factor.DB_Name}, {Price.DB_Name})
        SELECT @NEWID_Faktor, @Code_Data, P.{xP.Code_Product.DB_Name}, CAST(X.[{NumCol}] AS DECIMAL(18,4)), P.{xP.Price.DB_Name}
        FROM [{Table_N}] X INNER JOIN {xP.Z_Name_Table} P ON P.{xP.Gtin.DB_Name} = X.[{BarcodeCol}]"
    End Function
End Class

''' <summary>
''' Lines of a return from a store (W_Return), edited in the staging table Z_Name_TMP like the
''' receipt lines. W_Return builds one of these for its totals, so this class must not build a
''' W_Return.
''' </summary>
Public Class W_Return_Items
    Inherits MVC_Classes

    ''' <summary>
    ''' This constructor follows the receipt-line pattern with its own staging table and form.
    ''' </summary>
    Sub New()
        Z_Type = Table_Type.W_Return_Items
        Z_Caption = "اقلام برگشت از فروشگاه"
        Z_Name_Table = "W_Return_Items"
        Z_Name_TMP = "W_Return_Items_TMP"
        Z_Name_PK = "ID_W_Return"
        Z_Name_Caption = "Ltrim(ID_W_Return)"
        Z_Name_Form = "frm_W_Return"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub

    Public Property ID_W_Return As New V_Object("ID_W_Return", "کد", V_Object.DataType.Dt_Integer, 0, True, V_Object.List_View_Type.List_Visible)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.Dt_Guid, 0, False, V_Object.List_View_Type.List_Show)
    ''' <summary>
    ''' This links each line to its return header, in the same way Code_W_Input does for receipt
    ''' lines.
    ''' </summary>
    Public Property Code_W_Return As New V_Object("Code_W_Return", "کد برگشت", True, Table_Type.W_Return, V_Object.List_View_Type.List_Show, True, V_Object.DataType.Dt_Integer)
    Public Property Code_Product As New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.List_Visible, True, V_Object.DataType.Dt_Integer)
    ''' <summary>
    ''' Two quantities are kept per line, the count sent (Num_Factor) and the count received
    ''' (Num_Recive), so the two can be compared.
    ''' </summary>
    Public Property Num_Factor As New V_Object("Num_Factor", "تعداد ارسالی", V_Object.DataType.Dt_Decimal, 0, True, V_Object.List_View_Type.List_Visible)
    Public Property Num_Recive As New V_Object("Num_Recive", "تعداد دریافتی", V_Object.DataType.Dt_Decimal, 0, False, V_Object.List_View_Type.List_Visible)
    Public Property Serial As New V_Object("Serial", "سریال", V_Object.DataType.Dt_Varchar, 100, False, V_Object.List_View_Type.List_Visible)
End Class
