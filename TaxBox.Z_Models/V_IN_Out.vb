' Describes a read-only stock document view for the shared model framework. The constructor builds
' one V_Object descriptor per column and then fills the table metadata inherited from MVC_Classes:
' the view name, primary key, caption expression, form name and feature flags. The column
' properties are assigned only in the constructor, so callers get their descriptors after
' construction.
Imports ERP.Public.EMVC


Public Class V_IN_Out
    Inherits MVC_Classes

#Region "ورودو خروج"
    Public Sub New()
        Code_Sanad = New V_Object("Code_Sanad", "کد سند", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Normal)
        Date_Sanad = New V_Object("Date_Sanad", "تاریخ", V_Object.DataType.Date, 0, True, V_Object.List_View_Type.Normal)
        Noe_Sanad = New V_Object("Noe_Sanad", "نوع سند", V_Object.DataType.NVarchar, 20, False, V_Object.List_View_Type.Normal)
        Code_Product = New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)
        ' Name_Product is not a stored column but a correlated SQL subquery that looks up the
        ' product name in the product table by matching Code_Product. It reads
        ' Code_Product.DB_Name, so Code_Product must be assigned before this line, and it uses the
        ' Custom list view type.
        Name_Product = New V_Object($"(Select {(New P_Product).Name_Product.DB_Name} From {(New P_Product).Z_Name_Table} F2 Where {Table_TMP}.{Code_Product.DB_Name}= F2.{Code_Product.DB_Name})", "نام محصول", V_Object.DataType.NVarchar, 50, True, V_Object.List_View_Type.Custom)
        Input = New V_Object("Input", "ورودی", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Normal)
        OutPut = New V_Object("OutPut", "خروجی", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Normal)
        ShortDescription = New V_Object("ShortDescription", "توضیحات", V_Object.DataType.NVarchar, 20000, False, V_Object.List_View_Type.Normal)
        Code_User = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)
        Code_Store = New V_Object("Code_Store", "کد فروشگاه", False, Table_Type.S_Store, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)

        Z_Type = Table_Type.V_IN_Out
        Z_Caption = "ورود و خروج"
        Z_Name_Table = "V_In_Out"
        Z_Name_PK = "Code_Sanad"
        ' SQL expression for the row caption: the document type, a space, then the code trimmed to
        ' text, so type "X" with code 15 gives "X 15".
        Z_Name_Caption = "Noe_Sanad + ' ' + Ltrim(Code_Sanad)"
        Z_Name_Form = "frm_V_In_Out"
        IS_Identity = False
        IS_Editable = False
        IS_Print = True
        IS_SMS = False
        IS_VOIP = False
        Z_Category = Category.Tax_Box
    End Sub
    Public Property Code_Sanad As V_Object
    Public Property Date_Sanad As V_Object
    Public Property Noe_Sanad As V_Object
    Public Property Code_Product As V_Object
    Public Property Name_Product As V_Object
    Public Property Input As V_Object
    Public Property OutPut As V_Object
    Public Property ShortDescription As V_Object
    Public Property Code_User As V_Object
    Public Property Code_Store As V_Object
#End Region
End Class
