Imports ERP.Public.EMVC

''' <summary>A sale of the shop (its cash-desk invoice); the sales reports filter and group it.</summary>
Public Class SH_Order
    Inherits MVC_Classes
    ''' <summary>
    ''' Code_Order is the key named in the constructor and an identity column, so the database
    ''' numbers each sale. SH_Order_Items.Code_Order points back to this table by that number.
    ''' </summary>
    Public Property Code_Order As V_Object = New V_Object("Code_Order", "شماره فاکتور", V_Object.DataType.T_Integer_Normal, 0, True, V_Object.List_View_Type.Default_Show)
    ''' <summary>
    ''' This column has the same name as W_Faktor's NEWID_Faktor. Here it is typed T_ID rather than
    ''' GUID.
    ''' </summary>
    Public Property NEWID_Faktor As V_Object = New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.T_ID, 0, False, V_Object.List_View_Type.Custome_List)
    ''' <summary>
    ''' SH_Order_Items.Date_F builds its subquery from this column's DB_Name, so renaming the column
    ''' changes that query as well.
    ''' </summary>
    Public Property Date_SH_Order As V_Object = New V_Object("Date_SH_Order", "تاریخ", V_Object.DataType.T_Date_Shamsi, 10, True, V_Object.List_View_Type.Default_Show)
    ''' <summary>
    ''' This uses the foreign-key form of V_Object and points at Table_Type.S_Store.
    ''' SH_Order_Items.Code_Store reads this column's DB_Name through its sale.
    ''' </summary>
    Public Property Code_Store As V_Object = New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)
    Public Property Code_Checkout As V_Object = New V_Object("Code_Checkout", "کد بستن صندوق", V_Object.DataType.T_Long, 0, False, V_Object.List_View_Type.Custome_List)
    Public Property Mobile As V_Object = New V_Object("Mobile", "همراه", V_Object.DataType.T_TellNumber, 11, False, V_Object.List_View_Type.Default_Show)
    Public Property Description As V_Object = New V_Object("Description", "توضیحات", V_Object.DataType.T_Varchar, 500, False, V_Object.List_View_Type.Custome_List)
    Public Property OrderSubtotal As V_Object = New V_Object("OrderSubtotal", "جمع کل", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property OrderSubTotalDiscount As V_Object = New V_Object("OrderSubTotalDiscount", "تخفیف اقلام", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property OrderDiscount As V_Object = New V_Object("OrderDiscount", "تخفیف فاکتور", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property DiscountCard As V_Object = New V_Object("DiscountCard", "کارت تخفیف", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property OrderTotal As V_Object = New V_Object("OrderTotal", "مبلغ فاکتور", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property PaymentCash As V_Object = New V_Object("PaymentCash", "پرداخت نقدی", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property PaymentPOS As V_Object = New V_Object("PaymentPOS", "پرداخت POS", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property Date_Create As V_Object = New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.T_Date_Time, 0, True, V_Object.List_View_Type.Custome_List)
    ''' <summary>
    ''' This is a foreign key to S_User_Setting, whose Code_User is chosen by the user form rather
    ''' than generated.
    ''' </summary>
    Public Property Code_User As V_Object = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)

    ''' <summary>
    ''' The constructor only fills the table metadata that the inherited MVC_Classes members read.
    ''' The property initialisers above have already run by the time these assignments happen.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Z_Type = Table_Type.SH_Order
        Z_Caption = "فاکتورهای فروش فروشگاه"
        Z_Name_Table = "SH_Order"
        Z_Name_PK = "Code_Order"
        ' The caption is SQL text, not a column name. Ltrim turns the numeric key into text so it
        ' can follow the quoted prefix; sale 7 gets a caption ending in 7.
        Z_Name_Caption = "'فاکتور شماره ' + Ltrim(Code_Order)"
        Z_Name_Form = "frm_SH_Order"
        IS_Identity = True
        ' Sales are marked not editable here. The setting models such as S_Bank and S_Cashier set
        ' this to True.
        IS_Editable = False
        Z_Category = Category.CRM
    End Sub
End Class

''' <summary>
''' A line of a shop sale. Date_F, Name_Category and Code_Store are read through the sale and the
''' product; they are hidden, and the reports that group by them ask for them by name.
''' </summary>
Public Class SH_Order_Items
    Inherits MVC_Classes
    ''' <summary>
    ''' ID_Order, not Code_Order, is this table's key (see Z_Name_PK). A sale therefore has one
    ''' ID_Order per line.
    ''' </summary>
    Public Property ID_Order As V_Object = New V_Object("ID_Order", "کد", V_Object.DataType.T_Integer_Normal, 0, True, V_Object.List_View_Type.Default_Show)
    ''' <summary>
    ''' The subqueries in Date_F and Code_Store read this property's DB_Name while initialising. It
    ''' must stay declared above them, or it would still be Nothing there.
    ''' </summary>
    Public Property Code_Order As V_Object = New V_Object("Code_Order", "شماره فاکتور", True, Table_Type.SH_Order, V_Object.List_View_Type.Default_Show, True, V_Object.DataType.T_Long)
    ''' <summary>
    ''' Name_Category reads this property's DB_Name while initialising, so it must stay declared
    ''' above that property.
    ''' </summary>
    Public Property Code_Product As V_Object = New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.Default_Show, True, V_Object.DataType.T_Long)
    ''' <summary>
    ''' The Decimal type lets a line hold a fractional quantity.
    ''' </summary>
    Public Property Quantity As V_Object = New V_Object("Quantity", "تعداد", V_Object.DataType.Decimal, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property UnitPrice As V_Object = New V_Object("UnitPrice", "قیمت واحد", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property Discount As V_Object = New V_Object("Discount", "تخفیف", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property ExtraDiscount As V_Object = New V_Object("ExtraDiscount", "تخفیف اضافه", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property Discount_Description As V_Object = New V_Object("Discount_Description", "شرح تخفیف", V_Object.DataType.T_Varchar, 200, False, V_Object.List_View_Type.Custome_List)
    Public Property PriceAmount As V_Object = New V_Object("PriceAmount", "مبلغ", V_Object.DataType.T_Numaric_9_Number, 0, False, V_Object.List_View_Type.Default_Show)
    ''' <summary>
    ''' This is a correlated subquery on the outer row's Table_TMP alias. The item's own Code_Order
    ''' name is also used for the F2 column, so it relies on SH_Order's key having that same name.
    ''' An item with Code_Order 15 gets the date of sale 15, or NULL if no such sale exists.
    ''' </summary>
    Public Property Date_F As V_Object = New V_Object($"(Select {New SH_Order().Date_SH_Order.DB_Name} From {New SH_Order().Z_Name_Table} F2 Where F2.{Code_Order.DB_Name} = {Table_TMP}.{Code_Order.DB_Name})", "تاریخ", V_Object.DataType.T_Date_Shamsi, 10, False, V_Object.List_View_Type.Custome_List)
    ''' <summary>
    ''' This makes two hops: the product row F3 gives its category code, and category F2 gives its
    ''' caption expression. A product with no category yields NULL. Each new SH_Order_Items builds
    ''' three P_Category and one P_Product instance just to read these names.
    ''' </summary>
    Public Property Name_Category As V_Object = New V_Object($"(Select {New P_Category().Z_Name_Caption} From {New P_Category().Z_Name_Table} F2 Where F2.{New P_Category().Code_P_Category.DB_Name} = (Select F3.{New P_Product().Code_P_Category.DB_Name} From {New P_Product().Z_Name_Table} F3 Where F3.{Code_Product.DB_Name} = {Table_TMP}.{Code_Product.DB_Name}))", "دسته بندی", V_Object.DataType.T_Varchar, 50, False, V_Object.List_View_Type.Custome_List)
    ''' <summary>
    ''' This follows the same pattern as Date_F, so an item's store is always the store of its sale.
    ''' Matching on SH_Order's key returns at most one value.
    ''' </summary>
    Public Property Code_Store As V_Object = New V_Object($"(Select {New SH_Order().Code_Store.DB_Name} From {New SH_Order().Z_Name_Table} F2 Where F2.{Code_Order.DB_Name} = {Table_TMP}.{Code_Order.DB_Name})", "کد فروشگاه", V_Object.DataType.T_Long, 0, False, V_Object.List_View_Type.Custome_List)

    Public Sub New()
        MyBase.New
        Z_Type = Table_Type.SH_Order_Items
        Z_Caption = "اقلام فاکتورهای فروش فروشگاه"
        Z_Name_Table = "SH_Order_Items"
        ' The caption is the line number alone, with Ltrim making text of it. The form
        ' frm_SH_Order is shared with SH_Order.
        Z_Name_PK = "ID_Order"
        Z_Name_Caption = "Ltrim(ID_Order)"
        Z_Name_Form = "frm_SH_Order"
        IS_Identity = True
        IS_Editable = False
        Z_Category = Category.CRM
    End Sub
End Class
