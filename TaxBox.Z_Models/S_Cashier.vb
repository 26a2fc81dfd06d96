Imports ERP.Public.EMVC

''' <summary>A cash desk of a store, with the cash it should hold (Price_Min to Price_Max).</summary>
Public Class S_Cashier
    Inherits MVC_Classes
    ''' <summary>
    ''' S_User_Setting.Code_Cashier points at this key, which is generated on insert.
    ''' </summary>
    Public Property Code_Cashier As New V_Object("Code_Cashier", "کد صندوق", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_Cashier As New V_Object("Name_Cashier", "نام صندوق", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Only Name_Cashier becomes the caption (see the constructor), so this second name does not
    ''' appear in lookups.
    ''' </summary>
    Public Property Fame_Cashier As New V_Object("Fame_Cashier", "نام خانوادگی", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Both limits are Float with length 15 and are not required. Nothing in this model compares
    ''' them with each other.
    ''' </summary>
    Public Property Price_Min As New V_Object("Price_Min", "حداقل موجودی", V_Object.DataType.Float, 15, False, V_Object.List_View_Type.Hide)
    Public Property Price_Max As New V_Object("Price_Max", "حداکثر موجودی", V_Object.DataType.Float, 15, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' This is a foreign key to S_Store with the flag True. S_User_Setting declares its Code_Store
    ''' with False.
    ''' </summary>
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' This sets the same metadata as the other setting models. It is editable, belongs to
    ''' Category.Setting and has the identity key Code_Cashier.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.S_Cashier
        Z_Caption = "صندوقها"
        Z_Name_Table = "S_Cashier"
        Z_Name_PK = "Code_Cashier"
        Z_Name_Caption = "Name_Cashier"
        Z_Name_Form = "frm_S_Cashier"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
