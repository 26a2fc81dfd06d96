' Describes the W_Revoke table to MVC_Classes in the same way as W_Return: inherited metadata in
' the constructor and a V_Object per column or computed expression. Send_Status holds a numeric
' state, and Send_StatusView turns it into a label in SQL. SQL_Update_Status builds the statement
' that writes a new state. It only returns text, so the caller must execute it.
Imports ERP.Public.EMVC

Public Class W_Revoke
    Inherits MVC_Classes

    Public Sub New()
        Z_Type = ERP.Public.EMVC.Table_Type.Worder
        Z_Caption = "ابطال از فروشگاه"
        Z_Name_Table = "W_Revoke"
        Z_Name_PK = "Code_W_Revoke"
        ' Caption expression keyed on Code_W_Revoke, built the same way as in W_Return.
        Z_Name_Caption = "'" & "رسید شماره " & "' + Ltrim(Code_W_Revoke)"
        Z_Name_Form = "frm_W_Revoke"
        IS_Identity = True
        IS_Editable = True
        Z_Category = ERP.Public.EMVC.Category.TaxBox
    End Sub

#Region "Fields Table"
    Public Property Code_W_Revoke As New V_Object("Code_W_Revoke", "کد فاکتور", ERP.Public.EMVC.V_Object.DataType.Number, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Show)

    Public Property FaktorType As New V_Object("FaktorType", "نوع صورتحساب", ERP.Public.EMVC.V_Object.DataType.YesNo, 1, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Date_W_Faktor As New V_Object("Date_W_Faktor", "تاریخ صدور", ERP.Public.EMVC.V_Object.DataType.Date_PersianDate, 16, True, ERP.Public.EMVC.V_Object.List_View_Type.Show)

    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, ERP.Public.EMVC.V_Object.List_View_Type.Hide, True, ERP.Public.EMVC.V_Object.DataType.Number_FK)

    Public Property Olgo As New V_Object("Olgo", "الگوی صورتحساب", ERP.Public.EMVC.V_Object.DataType.YesNo, 1, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Serial_For_Revoke As New V_Object("Serial_For_Revoke", "شماره مالیاتی صورتحساب اصلی", ERP.Public.EMVC.V_Object.DataType.Text, 25, False, ERP.Public.EMVC.V_Object.List_View_Type.Show)

    Public Property Send_Serial As New V_Object("Send_Serial", "سریال دارایی", ERP.Public.EMVC.V_Object.DataType.Text, 25, False, ERP.Public.EMVC.V_Object.List_View_Type.Show)


    Public Property Send_Peygiry As New V_Object("Send_Peygiry", "شناسه پیگیری", ERP.Public.EMVC.V_Object.DataType.Text, 50, False, ERP.Public.EMVC.V_Object.List_View_Type.Hide)


    Public Property Send_Status As New V_Object("Send_Status", "وضعیت ارسال", ERP.Public.EMVC.V_Object.DataType.YesNo, 1, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)


    ''' <summary>
    ''' Maps Send_Status values 0 through 10 to display labels. A value outside that range, or NULL,
    ''' yields NULL because the CASE has no ELSE. A state written by SQL_Update_Status shows here on
    ''' the next query.
    ''' </summary>
    Public Property Send_StatusView As New V_Object($"CASE Send_Status  
            WHEN 0 then 'خام' 
            WHEN 1 THEN 'ارسال موقت' 
            WHEN 2 THEN 'موفق' 
            WHEN 3 THEN 'خطا'  
            WHEN 4 THEN 'در حال ابطال'  
            WHEN 5 THEN 'ابطال'  
            WHEN 6 THEN 'برگشت شده'  
            WHEN 7 THEN 'برگشت'  
            WHEN 8 THEN 'برگشت/ارسال'  
            WHEN 9 THEN 'برگشت/موفق'  
            WHEN 10 THEN 'برگشت/خطا'  
        END", "وضعیت ارسال به سامانه", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Show_Filtered)


    Public Property Status As New V_Object("Status", "وضعیت", ERP.Public.EMVC.V_Object.DataType.YesNo, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", ERP.Public.EMVC.V_Object.DataType.Date_TimeOfDay, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", ERP.Public.EMVC.V_Object.DataType.Date_TimeOfDay, 0, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)

    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, ERP.Public.EMVC.V_Object.List_View_Type.Show, False, ERP.Public.EMVC.V_Object.DataType.Number_FK)

    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", ERP.Public.EMVC.V_Object.DataType.Text, 50, True, ERP.Public.EMVC.V_Object.List_View_Type.Hide)


#End Region


    ''' <summary>
    ''' Builds, without running, an UPDATE on Z_Name_Table from the fields' DB_Name values. For
    ''' Code_Revoke 15 and NewStatus 2, it sets Send_Status to 2 where Code_W_Revoke is 15, so
    ''' Send_StatusView then shows the label for 2. Both arguments are Long, so only numbers reach
    ''' the text. A code that matches no row updates nothing.
    ''' </summary>
    Public Function SQL_Update_Status(Code_Revoke As Long, NewStatus As Long) As String
        Dim SQL As String = $"UPDATE {Z_Name_Table} SET {Send_Status.DB_Name} = {NewStatus} WHERE {Code_W_Revoke.DB_Name} = {Code_Revoke}"
        Return SQL
    End Function
End Class
