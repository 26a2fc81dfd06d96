' Describes the W_Return table to the shared MVC_Classes layer. The constructor fills the
' inherited table metadata, and each property is a V_Object naming a column or SQL expression with
' its caption, data type and list visibility. Store names and item totals are correlated
' subqueries into S_Store and W_Return_Items, joined back through the alias in Table_TMP. Property
' initializers run in declaration order before the constructor body, so a property that reads
' another field's DB_Name must be declared after that field.
Imports ERP.Public.EMVC

Public Class W_Return
    Inherits MVC_Classes

    Public Sub New()

        Z_Type = ERP.Public.EMVC.Table_Type.WAREHOUSE_Order
        Z_Caption = "برگشت از فروشگاه"
        Z_Name_Table = "W_Return"
        Z_Name_PK = "Code_W_Return"
        ' Z_Name_Caption is SQL, not text: it appends the left-trimmed primary key to a quoted
        ' prefix, so row 42 shows the prefix followed by 42.
        Z_Name_Caption = "'" & "رسید شماره " & "' + Ltrim(Code_W_Return)"
        Z_Name_Form = "frm_W_Return"
        IS_Identity = True
        IS_Editable = True
        Z_Category = ERP.Public.EMVC.Category.TaxBox

    End Sub


#Region "Field TABLES"
    Public Property Code_W_Return As New V_Object("Code_W_Return", "کد برگشت", ERP.Public.EMVC.V_Object.DataType.Number, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Foreign-key fields use the other constructor shape, which takes the referenced Table_Type
    ''' and DataType.Number_FK instead of a size.
    ''' </summary>
    Public Property Code_Picture As New V_Object("Code_Picture", "تصویر", False, Table_Type.S_Picture, ERP.Public.EMVC.V_Object.List_View_Type.Hide, True, ERP.Public.EMVC.V_Object.DataType.Number_FK)
    Public Property Date_W_Return As New V_Object("Date_W_Return", "تاریخ", ERP.Public.EMVC.V_Object.DataType.Date_PersianDate, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Show)
    Public Property DateClearance As New V_Object("DateClearance", "تاریخ ارسال", ERP.Public.EMVC.V_Object.DataType.Date_PersianDate, 0, False, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Code_Store_2 As New V_Object("Code_Store_2", "کد فروشگاه مقصد", False, Table_Type.S_Store, ERP.Public.EMVC.V_Object.List_View_Type.Hide, True, ERP.Public.EMVC.V_Object.DataType.Number_FK)
    ''' <summary>
    ''' Table_TMP qualifies this table's Code_Store_2 and F2 aliases S_Store, matched on Code_Store.
    ''' It reads Code_Store_2.DB_Name, so it depends on Code_Store_2 being initialised on the line
    ''' above. A code with no matching store yields NULL.
    ''' </summary>
    Public Property Name_Store_2 As New V_Object($"(Select {New S_Store().Name_Store.DB_Name} From {New S_Store().Z_Name_Table} F2 Where {Table_TMP}.{Code_Store_2.DB_Name}= F2.Code_Store)", "فروشگاه مقصد", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor",
                                                    ERP.Public.EMVC.V_Object.DataType.Binary, 0, False,
                                                     ERP.Public.EMVC.V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' Counts the W_Return_Items rows that share this row's Code_W_Return. A return with no items
    ''' gives 0, cast to Money to match the declared type.
    ''' </summary>
    Public Property Count_Items As New V_Object(String.Format("(Select Cast(Count(*) as Money) From {0} F2 Where F2.{1} = {2}.{1})", New W_Return_Items().Z_Name_Table, New W_Return_Items().Code_W_Return.DB_Name, Table_TMP), "تعداد اقلام", ERP.Public.EMVC.V_Object.DataType.Money, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)
    ''' <summary>
    ''' Sums Num_Factor over the same items. Unlike Count_Items, a return with no items gives NULL,
    ''' because SUM over no rows is NULL.
    ''' </summary>
    Public Property Num_Items As New V_Object(String.Format("(Select Cast(Sum(Num_Factor)as Money) From {0} F2 Where F2.{1} = {2}.{1})", New W_Return_Items().Z_Name_Table, New W_Return_Items().Code_W_Return.DB_Name, Table_TMP), "تعداد کل", ERP.Public.EMVC.V_Object.DataType.Money, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)
    ''' <summary>
    ''' Status values 1, 2 and 3 map to three labels. Any other value, including NULL, gives NULL
    ''' because the CASE has no ELSE.
    ''' </summary>
    Public Property Status_Str As New V_Object("Case Status When 1 Then 'در حال بررسی' When 2 then 'ارسال به مقصد' When 3 then 'دریافت شده' end", "وضعیت فعلی", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", ERP.Public.EMVC.V_Object.DataType.Text, 20000, False, ERP.Public.EMVC.V_Object.List_View_Type.Show)
    Public Property Status As New V_Object("Status", "وضعیت", ERP.Public.EMVC.V_Object.DataType.YesNo, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, ERP.Public.EMVC.V_Object.List_View_Type.Hide, False, ERP.Public.EMVC.V_Object.DataType.Number_FK)
    ''' <summary>
    ''' Same lookup as Name_Store_2, but {3} supplies Code_Store for both sides of the join.
    ''' </summary>
    Public Property Name_Store As New V_Object(String.Format("(Select {0} From {1} F2 Where {2}.{3}= F2.{3})", New S_Store().Name_Store.DB_Name, New S_Store().Z_Name_Table, Table_TMP, "Code_Store"), "فروشگاه", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", ERP.Public.EMVC.V_Object.DataType.Date_TimeOfDay, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", ERP.Public.EMVC.V_Object.DataType.Date_TimeOfDay, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, ERP.Public.EMVC.V_Object.List_View_Type.Hide, False, ERP.Public.EMVC.V_Object.DataType.Number_FK)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)
#End Region


End Class
