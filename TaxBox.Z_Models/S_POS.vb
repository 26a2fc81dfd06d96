' Describes the bank POS terminal record to MVC_Classes. The constructor fills the inherited
' table, key, caption, form and category settings. Each property holds an EMVC.V_Object giving a
' column's name, caption, type, size and list-view visibility.
Imports ERP.Public
Imports ERP.Public.EMVC.V_Object.DataType
Public Class S_POS


    Inherits MVC_Classes

    Public Sub New()

        With Me

            Z_Type = EMVC.Table_Type.S_POS
            Z_Caption = "POS بانکی"
            Z_Name_Table = "S_POS"
            Z_Name_PK = "Code_POS"
            Z_Name_Caption = "Name_POS"
            Z_Name_Form = "frm_S_POS"
            ' IS_Identity and IS_Editable are both True here, whereas the two Sarrsid view models
            ' set both to False.
            IS_Identity = True
            IS_Editable = True

            Z_Category = EMVC.Category.Di_Accounting

        End With

    End Sub


    ''' <summary>
    ''' Z_Name_PK and Z_Name_Caption name this column and Name_POS by the same strings, so renaming
    ''' a column means changing both places.
    ''' </summary>
    Public Property Code_POS As New EMVC.V_Object("Code_POS", "کد پوز", _Counter, 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property Name_POS As New EMVC.V_Object("Name_POS", "نام پوز", NVarchar, 100, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property TerminalID As New EMVC.V_Object("TerminalID", "شماره ترمینال", NVarchar, 15, True, EMVC.V_Object.List_View_Type.IS_hide)


    ''' <summary>
    ''' Uses the overload that takes a Table_Type, here S_Bank, in place of a data type and size.
    ''' Code_Store and Code_User below use the same form with S_Store and S_User_Setting.
    ''' </summary>
    Public Property Code_Bank As New EMVC.V_Object("Code_Bank", "کد حساب بانکی", True, Table_Type.S_Bank, EMVC.V_Object.List_View_Type.IS_Show, True, _STR)


    Public Property Code_Store As New EMVC.V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, EMVC.V_Object.List_View_Type.IS_Show, False, _STR)


    Public Property ShortDescription As New EMVC.V_Object("ShortDescription", "توضیحات کوتاه", NVarchar, 500, False, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property Status As New EMVC.V_Object("Status", "وضعیت", [Integer], 0, True, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property Date_Create As New EMVC.V_Object("Date_Create", "تاریخ ثبت اولیه", [Date], 0, True, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property Date_Update As New EMVC.V_Object("Date_Update", "آخرین تغییرات", [Date], 0, True, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property Code_User As New EMVC.V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, EMVC.V_Object.List_View_Type.IS_hide, False, _STR)


    Public Property Save_Setting As New EMVC.V_Object("Save_Setting", "Save_Setting", NVarchar, 50, True, EMVC.V_Object.List_View_Type.IS_hide)

End Class
