Imports ERP.Public.EMVC

''' <summary>A bank account of a store; the card terminals (S_POS) name it.</summary>
Public Class S_Bank
    Inherits MVC_Classes
    ''' <summary>
    ''' Code_Bank is the key and is generated by the database because IS_Identity is True.
    ''' </summary>
    Public Property Code_Bank As New V_Object("Code_Bank", "کد حساب بانکی", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_Bank As New V_Object("Name_Bank", "نام بانک", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Typed NUMERIC with length 50, so the account number holds digits only.
    ''' </summary>
    Public Property SN_Bank As New V_Object("SN_Bank", "شماره حساب", V_Object.DataType.NUMERIC, 50, True, V_Object.List_View_Type.Show)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات", V_Object.DataType.TEXT, 2000, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' This is a foreign key to S_Store, hidden from the list view.
    ''' </summary>
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' This constructor has no explicit MyBase.New. VB calls the parameterless base constructor
    ''' implicitly, so it behaves like SH_Order's.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.S_Bank
        Z_Caption = "حسابهای بانکی"
        Z_Name_Table = "S_Bank"
        Z_Name_PK = "Code_Bank"
        ' The caption is the plain Name_Bank column, so lookups show the bank name rather than the
        ' account number.
        Z_Name_Caption = "Name_Bank"
        Z_Name_Form = "frm_S_Bank"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
