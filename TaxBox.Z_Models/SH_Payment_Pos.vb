' Describes the POS payment receipt table for the shared model framework. Each property is a
' V_Object column descriptor holding a database name, a display caption, a data type, a length and
' a list-view mode. The constructor fills in the table-level metadata inherited from MVC_Classes.
' Code_Order, Code_POS, Code_User and Code_Store use the overload that takes a Table_Type, which
' ties each of them to another model's table. Name_SH_Payment_Pose is not a stored column but an
' SQL subquery that reads the POS name for the row.
Imports ERP.Public.EMVC

Public Class SH_Payment_Pos
    Inherits MVC_Classes
    Public Property Code_Payment_Pos As V_Object = New V_Object("Code_Payment_Pos", "کد رسید پرداخت", V_Object.DataType.T_Integer_Normal, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property NEWID_Faktor As V_Object = New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.T_ID, 0, False, V_Object.List_View_Type.Custome_List)
    Public Property Date_SH_Payment_Pos As V_Object = New V_Object("Date_SH_Payment_Pos", "تاریخ", V_Object.DataType.T_Date_Shamsi, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property Price As V_Object = New V_Object("Price", "مبلغ", V_Object.DataType.T_Numaric_9_Number, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property Code_Reference As V_Object = New V_Object("Code_Reference", "شماره ارجاع", V_Object.DataType.T_Long, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property Code_Tracking As V_Object = New V_Object("Code_Tracking", "کد رهگیری", V_Object.DataType.T_Long, 0, False, V_Object.List_View_Type.Default_Show)
    Public Property Code_Order As V_Object = New V_Object("Code_Order", "شماره فاکتور", False, Table_Type.SH_Order, V_Object.List_View_Type.Default_Show, True, V_Object.DataType.T_Long)
    ''' <summary>
    ''' Code_POS must stay declared above Name_SH_Payment_Pose, because property initializers run in
    ''' declaration order and the subquery below reads Code_POS.DB_Name while it is being built.
    ''' </summary>
    Public Property Code_POS As V_Object = New V_Object("Code_POS", "کد POS", True, Table_Type.S_POS, V_Object.List_View_Type.Custome_List, True, V_Object.DataType.T_Long)
    ''' <summary>
    ''' Builds a correlated subquery of the form (Select name column From S_POS table F2 Where
    ''' Table_TMP.Code_POS= F2.Code_POS), so any outer query must alias this table with the value of
    ''' Table_TMP. Each New S_POS() here runs that model's whole constructor.
    ''' </summary>
    Public Property Name_SH_Payment_Pose As V_Object = New V_Object("(Select " & New S_POS().Name_POS.DB_Name & " From " & New S_POS().Z_Name_Table & " F2 Where " & Table_TMP & "." & Code_POS.DB_Name & "= F2." & Code_POS.DB_Name & ")", "POS", V_Object.DataType.T_Varchar, 50, True, V_Object.List_View_Type.Name_Table)
    Public Property IS_Manual As V_Object = New V_Object("IS_Manual", "ثبت دستی", V_Object.DataType.T_Boolean, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property Status As V_Object = New V_Object("Status", "وضعیت", V_Object.DataType.T_Status, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Date_Create As V_Object = New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.T_Date_Time, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Date_Update As V_Object = New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.T_Date_Time, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Code_User As V_Object = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)
    Public Property Save_Setting As V_Object = New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.T_Varchar, 50, True, V_Object.List_View_Type.Custome_List)
    Public Property Code_Store As V_Object = New V_Object("Code_Store", "کد فروشگاه", False, Table_Type.S_Store, V_Object.List_View_Type.Default_Show, False, V_Object.DataType.T_Long)
    Public Sub New()
        MyBase.new
        Z_Type = ERP.Public.EMVC.Table_Type.SH_Payment_pos
        Z_Caption = "رسید پرداخت POS"
        Z_Name_Table = "SH_Payment_Pos"
        Z_Name_PK = "Code_Payment_Pos"
        ' Z_Name_Caption is an SQL expression, not a column name: Ltrim turns the integer key into
        ' text so it can be joined to the quoted prefix, so key 25 yields the prefix followed by
        ' 25.
        Z_Name_Caption = "'رسید شماره ' + Ltrim(Code_Payment_Pos)"
        Z_Name_Form = "frm_SH_Payment_Pos"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.CRM
    End Sub


End Class
