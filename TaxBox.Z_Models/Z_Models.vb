Option Strict Off
Imports ERP.Public.EMVC
''' <summary>
''' Describes the P_Product table to the shared MVC_Classes base. Each property is a V_Object column
''' descriptor, and the functions build SQL text from those descriptors' DB_Name and Caption values.
''' </summary>
Public Class P_Product
    Inherits MVC_Classes
    ''' <summary>
    ''' Plain column overload: DB column name, display caption, data type, size, a flag, then
    ''' whether list views show or hide the column.
    ''' </summary>
    Public Property Code_Product As New V_Object("Code_Product", "کد محصول", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Show)
    Public Property ProductTypeId As New V_Object("ProductTypeId", "نوع محصول", V_Object.DataType.int, 0, True, V_Object.List_View_Type.Hide)
    Public Property Name_Product As New V_Object("Name_Product", "نام محصول", V_Object.DataType.Nvarchar, 150, True, V_Object.List_View_Type.Show)
    Public Property Name_EN As New V_Object("Name_EN", "نام انگلیسی", V_Object.DataType.Nvarchar, 100, True, V_Object.List_View_Type.Hide)
    Public Property Sku As New V_Object("Sku", "شناسه کالا در دارایی", V_Object.DataType.Nvarchar, 100, True, V_Object.List_View_Type.Show)
    Public Property Gtin As New V_Object("Gtin", "شماره تجاری جهانی", V_Object.DataType.Nvarchar, 100, False, V_Object.List_View_Type.Hide)
    Public Property Price As New V_Object("Price", "قیمت", V_Object.DataType.Float, 0, True, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' This overload ties the column to another table through a Table_Type, so Code_P_TaxCategory
    ''' refers to rows of P_TaxCategory.
    ''' </summary>
    Public Property Code_P_TaxCategory As New V_Object("Code_P_TaxCategory", "جدول مالیاتی", True, Table_Type.P_TaxCategory, V_Object.List_View_Type.Hide, True, V_Object.DataType.Bigint)
    Public Property Code_P_Category As New V_Object("Code_P_Category ", "دسته بندی اصلی", True, Table_Type.P_Category, V_Object.List_View_Type.Hide, True, V_Object.DataType.Bigint)
    ''' <summary>
    ''' The DB name is a correlated subquery, not a column. It reads P_Category's caption column
    ''' from its table, aliased F2, where the outer Table_TMP row's category code equals F2's.
    ''' Property initializers run in declaration order, so Code_P_Category must stay declared above
    ''' this line or its DB_Name is not yet available.
    ''' </summary>
    Public Property Name_P_Category As New V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New P_Category().Z_Name_Caption, New P_Category().Z_Name_Table, Table_TMP, Code_P_Category.DB_Name), "دسته بندی", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.LookUp_DB)
    Public Property Code_P_MeasurementUnits As New V_Object("Code_P_MeasurementUnits ", "کد واحد اندازه گیری", True, Table_Type.P_MeasurementUnits, V_Object.List_View_Type.Hide, True, V_Object.DataType.Bigint)
    ''' <summary>
    ''' Same correlated lookup as Name_P_Category, against P_MeasurementUnits. It depends on
    ''' Code_P_MeasurementUnits being initialized first.
    ''' </summary>
    Public Property Name_P_MeasurementUnits As New V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New P_MeasurementUnits().Z_Name_Caption, New P_MeasurementUnits().Z_Name_Table, Table_TMP, Code_P_MeasurementUnits.DB_Name), "واحد اندازه گیری", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.LookUp_DB)
    Public Property StockQuantity As New V_Object("StockQuantity", "موجودی دستی اول دوره", V_Object.DataType.int, 0, False, V_Object.List_View_Type.Hide)
    Public Property LowStockNum As New V_Object("LowStockNum", "حد سفارش کالا", V_Object.DataType.int, 0, False, V_Object.List_View_Type.Hide)

    Public Function GET_Barcode() As String
        Return "dbo.FN_GET_Barcode(@Barcode)"
    End Function
    ''' <summary>
    ''' The parameter name comes from Name_Product's DB name, so the caller must bind a parameter of
    ''' that same name.
    ''' </summary>
    Public Function GET_Barcode_By_Name() As String
        Return String.Format("dbo.FN_Barcode_By_Name(@{0})", Name_Product.DB_Name)
    End Function
    ''' <summary>
    ''' Stock is the sum of Input minus the sum of OutPut in V_Quantity for the outer row's product.
    ''' isnull turns a product with no rows into 0 - 0. For example, inputs 10 and 5 with output 3
    ''' give 12.
    ''' </summary>
    Public Property GET_P_Inventory As New V_Object(String.Format("(Select  isnull(SUM(Input),0)- isnull(SUM(OutPut),0) from V_Quantity Where V_Quantity.{0} = {1}.{0})", Code_Product.DB_Name, Table_TMP), "موجودی انبار", V_Object.DataType.Bigint, 0, False, V_Object.List_View_Type.LookUp_DB)
    Public Property Code_SR As New V_Object("Code_SR", "کد محصول در نرم افزار دیگر", V_Object.DataType.Bigint, 0, False, V_Object.List_View_Type.Show)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Show)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Bigint)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Hide)

    Public Function GET_P_Inventory_CS() As String
        Return "Select dbo.FN_GET_P_Inventory_CS(@Code_Product,@Code_Color,@Code_Size)"
    End Function

    ''' <summary>
    ''' The argument is placed inside a single pair of quotes, so several GTINs must arrive already
    ''' joined, e.g. "111','222" yields in ('111','222').
    ''' </summary>
    Public Function SQL_List_From_GTIN(List_GTN As String) As String
        Return String.Format("Select {0} From P_Product Where {1} in ('{2}')", Code_Product.DB_Name, Gtin.DB_Name, List_GTN)
    End Function
    ''' <summary>
    ''' fn_Spliter splits the product's comma-separated STR_Size value into rows of Word. Any
    ''' returned row means STR_Size matches one entry. STR_Size is inserted exactly as passed,
    ''' without added quotes.
    ''' </summary>
    Public Function SQL_Check_STR_Size(Code_P As Long, STR_Size As String) As String
        Dim SQL As String
        SQL = String.Format("Select * FROM dbo.fn_Spliter((Select STR_Size From P_Product Where Code_Product = {0}),',') Where Word  = {1}", Code_P, STR_Size)
        Return SQL
    End Function
    ''' <summary>
    ''' Same check as SQL_Check_STR_Color but over the STR_Color list.
    ''' </summary>
    Public Function SQL_Check_STR_Color(Code_P As Long, STR_Color As String) As String
        Dim SQL As String
        SQL = String.Format("Select * FROM dbo.fn_Spliter((Select STR_Color From P_Product Where Code_Product = {0}),',') Where Word  = {1}", Code_P, STR_Color)
        Return SQL
    End Function

    Public Function SQL_List_Android() As String
        Return String.Format(" Select {0} as [{1}]
            ,{2} as [{3}]
            ,{4} as [{5}]
            ,{6} as [{7}]
            ,{8} as [{9}]
            ,{10} as [{11}]
            ,{12} as [{13}]
            From {14} 
                Where {15} > Convert(DateTime,@{16})
            ", Code_Product.DB_Name, Code_Product.Caption, _
                 Name_Product.DB_Name, Name_Product.Caption, _
                 Name_P_Category.DB_Name, Name_P_Category.Caption, _
                 Price.DB_Name, Price.Caption, _
                 GET_P_Inventory.DB_Name, GET_P_Inventory.Caption, _
                  Gtin.DB_Name, Gtin.Caption, _
                 Date_Update.DB_Name, Date_Update.Caption, Table_TMP, Date_Update.DB_Name, Date_Update.DB_Name)
    End Function
    ''' <summary>
    ''' Builds an INSERT whose twelve target columns must stay in the same order as the SELECT from
    ''' SQL_Form_Excell_Select, because values are matched by position.
    ''' </summary>
    Public Function SQL_From_Excel(Table_N As String) As String
        Dim SQL As String
        SQL = String.Format("insert into P_Product(
                {0}
                ,{1}
                ,{2}
                ,{3}
                ,{4}
                ,{5}
                ,{6}
                ,{7},{8},{9},{10},{11}
                ) {12}
        ", Code_Product.DB_Name _
    , Name_Product.DB_Name _
    , Price.DB_Name _
    , Code_P_Category.DB_Name _
    , Code_P_TaxCategory.DB_Name _
    , Sku.DB_Name _
    , Code_P_MeasurementUnits.DB_Name _
    , Status.DB_Name, Date_Create.DB_Name, Code_User.DB_Name, Date_Update.DB_Name, Save_Setting.DB_Name _
    , SQL_Form_Excell_Select(Table_N))
        Return SQL
    End Function
    ''' <summary>
    ''' Instance used only to get P_TaxCategory's table and column names for SQL_Tax_Rate.
    ''' </summary>
    Dim xP_TaxCategory As New P_TaxCategory
    ''' <summary>
    ''' Joins the product (P) to its tax category (T) on the category code. It returns the tax
    ''' percentage, measurement unit code and price for one product code.
    ''' </summary>
    Public Function SQL_Tax_Rate(xCode_Product As Long) As String
        Dim SQL As String
        SQL = String.Format("SELECT {0},{1},{2} FROM {3} P INNER JOIN {4} T ON P.{5} = T.{6} WHERE {7} = {8}", xP_TaxCategory.Percentage.DB_Name, Code_P_MeasurementUnits.DB_Name, Price.DB_Name, Z_Name_Table, xP_TaxCategory.Z_Name_Table, Code_P_TaxCategory.DB_Name, xP_TaxCategory.Code_P_TaxCategory.DB_Name, Code_Product.DB_Name, xCode_Product)
        Return SQL
    End Function
    ''' <summary>
    ''' Maps the staging table's columns onto P_Product's columns. Tax category, status and user are
    ''' fixed at 1, both dates are set to Getdate(), and Save_Setting is set to 'Convert'. Rows are
    ''' kept only when Code_P casts to a positive bigint not already in P_Product. Distinct compares
    ''' whole rows, so the same Code_P with differing names still yields two rows.
    ''' </summary>
    Public Function SQL_Form_Excell_Select(Table_N As String) As String
        Dim SQL As String
        SQL = String.Format("SELECT Distinct 
	   Code_P AS {0} 
      ,NAME_P as {1}
      ,Price_P as {2}
	  ,Categury_P as {3}
      ,1 as {4}
      ,Sku_p  as {5}
      ,MeasurementUnits_P as {6}
      ,1 as {7}
      ,Getdate() as {8}
      ,1 as {9}
      ,Getdate() as {10}
      ,'Convert' as {11}
      FROM {12} Where cast(Code_P as bigint)  > 0 AND cast(Code_P as bigint) Not in(Select {13} From {14})
    ", Code_Product.DB_Name _
    , Name_Product.DB_Name _
    , Price.DB_Name _
    , Code_P_Category.DB_Name _
    , Code_P_TaxCategory.DB_Name _
    , Sku.DB_Name _
    , Code_P_MeasurementUnits.DB_Name _
    , Status.DB_Name, Date_Create.DB_Name, Code_User.DB_Name, Date_Update.DB_Name, Save_Setting.DB_Name _
    , Table_N, Code_Product.DB_Name, Z_Name_Table)
        Return SQL
    End Function

    ''' <summary>
    ''' Registers the table's metadata with the base class. IS_Identity is False, matching
    ''' SQL_From_Excel, which supplies Code_Product explicitly.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.P_Product
        Z_Caption = "محصولات"
        Z_Name_Table = "P_Product"
        Z_Name_PK = "Code_Product"
        Z_Name_Caption = "Name_Product"
        Z_Name_Form = "frm_P_Product"
        IS_Identity = False
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub
End Class
''' <summary>
''' Column descriptors for the provider table, built the same way as in P_Product but with no SQL
''' helpers.
''' </summary>
Public Class W_Provider
    Inherits MVC_Classes
    Public Property Code_Provider As New V_Object("Code_Provider", "کد تامین کننده", V_Object.DataType.int, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_Provider As New V_Object("Name_Provider", "نام تامین کننده", V_Object.DataType.Nvarchar, 100, True, V_Object.List_View_Type.Show)
    Public Property CustomerType As New V_Object("CustomerType", "نوع شخص", V_Object.DataType.int, 1, True, V_Object.List_View_Type.Hide)
    Public Property PostalCode As New V_Object("PostalCode", "کد پستی", V_Object.DataType.Varchar, 12, False, V_Object.List_View_Type.Hide)
    Public Property NationalCode As New V_Object("NationalCode", "کد ملی", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Hide)
    Public Property Shobe_CS As New V_Object("Shobe_CS", "کد شعبه", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Hide)
    Public Property EconomicalNumber As New V_Object("EconomicalNumber", "شماره اقتصادی", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Hide)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.Nvarchar, 20000, False, V_Object.List_View_Type.Hide)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Bigint)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' Unlike P_Product, this table is marked IS_Identity = True, so Code_Provider is flagged as an
    ''' identity key.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.W_Provider
        Z_Caption = "تامین کنندگان"
        Z_Name_Table = "W_Provider"
        Z_Name_PK = "Code_Provider"
        Z_Name_Caption = "Name_Provider"
        Z_Name_Form = "frm_W_Provider"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub
End Class
