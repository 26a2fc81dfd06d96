Imports ERP.Public.EMVC

''' <summary>
''' Product categories, a tree through Code_Category_Parent. P_Product builds one of these for its
''' lookup columns, so this class must not build a P_Product.
''' </summary>
Public Class P_Category
    Inherits MVC_Classes
    ''' <summary>
    ''' This is the key column that Z_Name_PK names in the constructor. Its first argument must stay
    ''' equal to the property name, because the metadata finds columns by these strings.
    ''' </summary>
    Public Property Code_P_Category As New V_Object("Code_P_Category", "کد دسته بندی", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_P_Category As New V_Object("Name_P_Category", "نام دسته بندی", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The lookup target is Table_Type.P_Category, the same type this class sets as Z_Type, so a
    ''' row's parent is another row in this same table.
    ''' </summary>
    Public Property Code_Category_Parent As New V_Object("Code_Category_Parent", "دسته بندی بالاتر", False, Table_Type.P_Category, V_Object.List_View_Type.Show, True, V_Object.DataType.Bigint)
    Public Property Description As New V_Object("Description", "توضیحات", V_Object.DataType.Nvarchar, 150, False, V_Object.List_View_Type.Show)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' Code_User is declared the same way in each model here, as a hidden lookup into
    ''' S_User_Setting.
    ''' </summary>
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Bigint)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' The constructor fills the metadata the data layer reads. Z_Name_Table, Z_Name_PK and
    ''' Z_Name_Caption are plain strings that must match the table and the V_Object names above, so
    ''' renaming a column means changing both places.
    ''' </summary>
    Public Sub New()
        ' Z_Type must be the same value that Load_Class maps to this class, so that a model built
        ' from a type reports that type back.
        Z_Type = Table_Type.P_Category
        Z_Caption = "دسته بندی محصولات"
        Z_Name_Table = "P_Category"
        Z_Name_PK = "Code_P_Category"
        Z_Name_Caption = "Name_P_Category"
        Z_Name_Form = "frm_P_Category"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub
End Class

''' <summary>Tax tables: the VAT percentage that an invoice line of a product gets.</summary>
Public Class P_TaxCategory
    Inherits MVC_Classes
    Public Property Code_P_TaxCategory As New V_Object("Code_P_TaxCategory", "کد جدول مالیاتی", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_P_TaxCategory As New V_Object("Name_P_TaxCategory", "عنوان جدول مالیاتی", V_Object.DataType.Nvarchar, 100, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The rate is stored as Float with length 5, and it is shown in lists alongside the table's
    ''' name.
    ''' </summary>
    Public Property Percentage As New V_Object("Percentage", "درصد مالیات", V_Object.DataType.Float, 5, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Each tax table is linked to a row of S_Country. The link is hidden in list views, unlike the
    ''' parent lookup in P_Category.
    ''' </summary>
    Public Property Code_Country As New V_Object("Code_Country", "کشور", False, Table_Type.S_Country, V_Object.List_View_Type.Hide, True, V_Object.DataType.Bigint)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Bigint)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' This constructor has the same shape as P_Category's; only the type, caption, table, key,
    ''' caption column and form names differ.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.P_TaxCategory
        Z_Caption = "جداول مالیاتی"
        Z_Name_Table = "P_TaxCategory"
        Z_Name_PK = "Code_P_TaxCategory"
        Z_Name_Caption = "Name_P_TaxCategory"
        Z_Name_Form = "frm_P_TaxCategory"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub
End Class

''' <summary>
''' Units of measure with their code at the tax office (SN_MU) and their code in the Sarresid
''' program (OldCode). The upgrade inserts units without a column list, so the table keeps the
''' stored columns in this order.
''' </summary>
Public Class P_MeasurementUnits
    Inherits MVC_Classes
    Public Property Code_P_MeasurementUnits As New V_Object("Code_P_MeasurementUnits", "کد واحد اندازه گیری", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_P_MeasurementUnits As New V_Object("Name_P_MeasurementUnits", "نام واحد اندازه گیری", V_Object.DataType.Nvarchar, 100, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' SN_MU is Varchar of length 10, not Nvarchar like the name column. It is declared with False
    ''' where the name has True, so a unit may have no tax-office code.
    ''' </summary>
    Public Property SN_MU As New V_Object("SN_MU", "کد استاندارد دارایی", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Show)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.bit, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.Bigint)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.Nvarchar, 50, True, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' OldCode sits last, after Save_Setting, which matches the stored column order this table
    ''' keeps. Adding a property above it would put the declaration order out of line with that
    ''' order.
    ''' </summary>
    Public Property OldCode As New V_Object("OldCode", "کد در نرم افزار سررسید", V_Object.DataType.Varchar, 10, False, V_Object.List_View_Type.Show)

    ''' <summary>
    ''' The constructor wires Z_Name_PK and Z_Name_Caption to the key and name columns above,
    ''' following the same pattern as the other models in this file.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.P_MeasurementUnits
        Z_Caption = "واحدهای اندازه گیری"
        Z_Name_Table = "P_MeasurementUnits"
        Z_Name_PK = "Code_P_MeasurementUnits"
        Z_Name_Caption = "Name_P_MeasurementUnits"
        Z_Name_Form = "frm_P_MeasurementUnits"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
    End Sub
End Class
