' Describes the sales invoice table W_Faktor for the shared MVC layer: each property is a V_Object
' column descriptor with its database name, Persian caption, data type, size and list-view mode.
' The constructor registers the table's identity settings with the MVC_Classes base class. The
' three functions only build SQL text from those descriptors and Z_Name_Table, so they depend on
' the constructor having set the table name. SQL_Reject's status 4 and the status numbers passed
' to SQL_Update_Status are the codes that Send_StatusView turns into labels.
Imports ERP.Public.EMVC
Public Class W_Faktor
    Inherits MVC_Classes
    ''' <summary>
    ''' Identity primary key of the table; the constructor names it as Z_Name_PK and both UPDATE
    ''' builders use its DB_Name in their WHERE clause.
    ''' </summary>
    Public Property Code_W_Faktor As New V_Object("Code_W_Faktor", "کد فاکتور", V_Object.DataType.Identity, 0, True, V_Object.List_View_Type.view_None)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.GUID, 0, False, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' Running invoice serial, kept apart from the identity key; SQL_MAX_SN computes the next value
    ''' of this column.
    ''' </summary>
    Public Property SN_Factor As New V_Object("SN_Factor", "سربال صورتحساب", V_Object.DataType.LargeNum, 0, True, V_Object.List_View_Type.view_None)
    Public Property FaktorType As New V_Object("FaktorType", "نوع صورتحساب", V_Object.DataType.Number, 1, True, V_Object.List_View_Type.view_Details)
    Public Property Date_W_Faktor As New V_Object("Date_W_Faktor", "تاریخ صدور", V_Object.DataType.Date_Shamsi, 16, True, V_Object.List_View_Type.view_None)
    Public Property Date_W_Create As New V_Object("Date_W_Create", "تاریخ ایجاد", V_Object.DataType.Date_Shamsi, 16, True, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' Unlike the other fields, this one uses the V_Object overload that takes a Table_Type, which
    ''' ties the column to the S_Store table; the customer and user fields below do the same for
    ''' their tables.
    ''' </summary>
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.view_Details, True, V_Object.DataType.LargeNum)
    Public Property Code_S_Customer As New V_Object("Code_S_Customer", "خریدار", False, Table_Type.S_Customer, V_Object.List_View_Type.view_Details, True, V_Object.DataType.LargeNum)
    Public Property Olgo As New V_Object("Olgo", "الگوی صورتحساب", V_Object.DataType.Number, 1, True, V_Object.List_View_Type.view_Details)
    Public Property CustomerType As New V_Object("CustomerType", "نوع شخص خریدار", V_Object.DataType.Number, 1, True, V_Object.List_View_Type.view_Details)
    Public Property CustomerName As New V_Object("CustomerName", "نام مشتری", V_Object.DataType.String, 50, True, V_Object.List_View_Type.view_None)
    Public Property NationalCode As New V_Object("NationalCode", "کد ملی", V_Object.DataType.Number_Normal, 15, False, V_Object.List_View_Type.view_Details)
    Public Property PostalCode As New V_Object("PostalCode", "کد پستی", V_Object.DataType.Number_Normal, 15, False, V_Object.List_View_Type.view_Details)
    Public Property EconomicalNumber As New V_Object("EconomicalNumber", "شماره اقتصادی", V_Object.DataType.Number_Normal, 15, False, V_Object.List_View_Type.view_Details)
    Public Property Shobe_CS As New V_Object("Shobe_CS", "کد شعبه", V_Object.DataType.Number_Normal, 10, False, V_Object.List_View_Type.view_Details)
    Public Property Passport As New V_Object("Passport", "شماره گذرنامه خریدار", V_Object.DataType.Number_Normal, 20, False, V_Object.List_View_Type.view_Details)
    Public Property PeymanCode As New V_Object("PeymanCode", "شناسه یکتای قرارداد", V_Object.DataType.Number_Normal, 20, False, V_Object.List_View_Type.view_Details)
    Public Property GomrokParvane As New V_Object("GomrokParvane", "شماره پروانه گمرکی", V_Object.DataType.Number_Normal, 20, False, V_Object.List_View_Type.view_Details)
    Public Property GomrokCode As New V_Object("GomrokCode", "کد گمرک محل اظهر", V_Object.DataType.Number_Normal, 20, False, V_Object.List_View_Type.view_Details)
    Public Property GomrokKotazh As New V_Object("GomrokKotazh", "شماره کوتاژ گمرکی", V_Object.DataType.Number_Normal, 20, False, V_Object.List_View_Type.view_Details)
    Public Property GomrokDate As New V_Object("GomrokDate", "تاریخ کوتاژ گمرکی", V_Object.DataType.Date_Shamsi, 0, False, V_Object.List_View_Type.view_Details)
    Public Property PaymentType As New V_Object("PaymentType", "روش تسویه", V_Object.DataType.Number, 1, True, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' A computed column whose name is a SQL CASE expression rather than a real column: 0 shows as
    ''' cash, 1 as credit, and any other value as cash/credit. It reads PaymentType.DB_Name while
    ''' initializing, and VB runs property initializers in declaration order, so PaymentType must
    ''' stay declared above this line or it would still be Nothing here.
    ''' </summary>
    Public Property PaymentTypeName As New V_Object(String.Format("CASE {0} WHEN 0 THEN 'نقد' WHEN 1 THEN 'نسیه' ELSE 'نقد/نسیه' END", PaymentType.DB_Name), "عنوان روش تسویه", V_Object.DataType.String, 50, True, V_Object.List_View_Type.view_Calculated)
    Public Property ParvazType As New V_Object("ParvazType", "نوع پرواز", V_Object.DataType.Number, 1, False, V_Object.List_View_Type.view_Details)
    Public Property Tax17 As New V_Object("Tax17", "مالیات ماده 17", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property Dpvb As New V_Object("Dpvb", "عدم پرداخت مالیات خریدار", V_Object.DataType.Boolean, 0, True, V_Object.List_View_Type.view_Details)
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات کوتاه", V_Object.DataType.String, 20000, False, V_Object.List_View_Type.view_None)
    Public Property SUM_BeforeDis As New V_Object("SUM_BeforeDis", "مجموع مبلغ قبل از تخفیف", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_Dis As New V_Object("SUM_Dis", "مبلغ تخفیفات", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_AfterDis As New V_Object("SUM_AfterDis", "مجموع مبلغ بعد از تخفیف", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_TaxA As New V_Object("SUM_TaxA", "مجموع مالیات ارزش افزوده", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_TaxOther As New V_Object("SUM_TaxOther", "مجموع سایر عوارض", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_torv As New V_Object("SUM_torv", "مجموع ارزش ریالی", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_tocv As New V_Object("SUM_tocv", "مجموع ارزش ارزی", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_Vazn As New V_Object("SUM_Vazn", "مجموع وزن خالص", V_Object.DataType.Number_Decimal, 0, False, V_Object.List_View_Type.view_Details)
    Public Property SUM_End As New V_Object("SUM_End", "مجموع صورتحساب", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_None)
    Public Property SUM_Naghd_Tax As New V_Object("SUM_Naghd_Tax", "مجموع سهم مالیات از پرداخت", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property SUM_Naghd As New V_Object("SUM_Naghd", "مبلغ پرداخت نقدی", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_None)
    Public Property SUM_Nesie As New V_Object("SUM_Nesie", "مبلغ پرداخت نسیه", V_Object.DataType.Money, 0, True, V_Object.List_View_Type.view_Details)
    Public Property Send_Serial As New V_Object("Send_Serial", "سریال دارایی", V_Object.DataType.String, 25, False, V_Object.List_View_Type.view_None)
    Public Property Send_Peygiry As New V_Object("Send_Peygiry", "شناسه پیگیری", V_Object.DataType.String, 50, False, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' Holds the submission state code; Send_StatusView maps the codes 0 to 10, and
    ''' SQL_Update_Status and SQL_Reject are the builders here that write it.
    ''' </summary>
    Public Property Send_Status As New V_Object("Send_Status", "وضعیت ارسال", V_Object.DataType.Number, 1, True, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' Computed label for Send_Status, with the column name written literally in the CASE rather
    ''' than taken from Send_Status.DB_Name, so renaming that column means editing this text too.
    ''' Codes outside 0 to 10 match no WHEN and, with no ELSE, give NULL.
    ''' </summary>
    Public Property Send_StatusView As New V_Object("CASE Send_Status  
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
        END", "وضعیت ارسال به سامانه", V_Object.DataType.String, 50, True, V_Object.List_View_Type.view_Calculated)
    ''' <summary>
    ''' Filled only by SQL_Reject, together with Reject_Peygiry, when a cancellation is recorded.
    ''' </summary>
    Public Property Reject_Serial As New V_Object("Reject_Serial", "سریال دارایی ابطال", V_Object.DataType.String, 25, False, V_Object.List_View_Type.view_Details)
    Public Property Reject_Peygiry As New V_Object("Reject_Peygiry", "شناسه پیگیری ابطال", V_Object.DataType.String, 50, False, V_Object.List_View_Type.view_Details)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.Number, 0, True, V_Object.List_View_Type.view_Details)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DateTime_M, 0, True, V_Object.List_View_Type.view_Details)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DateTime_M, 0, True, V_Object.List_View_Type.view_Details)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.view_None, False, V_Object.DataType.LargeNum)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.String, 50, True, V_Object.List_View_Type.view_Details)
    ''' <summary>
    ''' Sets the metadata the base class uses to find and show this table. Z_Name_PK has to match
    ''' the Code_W_Faktor descriptor, and IS_Identity agrees with that field's Identity data type.
    ''' </summary>
    Sub New()
        Me.Z_Type = Table_Type.Z_W_Faktor
        Me.Z_Caption = "فاکتور فروش کالا و خدمات"
        Me.Z_Name_Table = "W_Faktor"
        Me.Z_Name_PK = "Code_W_Faktor"
        ' A SQL expression, not plain text: it joins the invoice-number label with the key, and
        ' Ltrim turns the numeric key into a string, so key 125 yields the label followed by 125.
        Me.Z_Name_Caption = "'فاکتور شماره ' + Ltrim(Code_W_Faktor)"
        Me.Z_Name_Form = "frm_W_Faktor"
        Me.IS_Identity = True
        Me.IS_Editable = True
        Me.Z_Category = Category.Tax
    End Sub
    ''' <summary>
    ''' Returns a query for the next serial: ISNULL turns the MAX of an empty table into 0, so the
    ''' first invoice gets 1, and a table whose highest serial is 57 gets 58. It only builds text;
    ''' running the query and storing the value happen elsewhere.
    ''' </summary>
    Public Function SQL_MAX_SN() As String
        Return String.Format("Select ISNULL(MAX({0}),0) + 1 From {1}", SN_Factor.DB_Name, Z_Name_Table)
    End Function
    ''' <summary>
    ''' Both arguments are Long, so they are placed into the SQL unquoted. For Code_Faktor 12 and
    ''' NewStatus 2, the text sets the Send_Status column to 2 on the row whose Code_W_Faktor is 12.
    ''' The status number is not checked against the 0 to 10 range that Send_StatusView labels.
    ''' </summary>
    Public Function SQL_Update_Status(Code_Faktor As Long, NewStatus As Long) As String
        Return String.Format("UPDATE {0} SET {1} = {2} WHERE {3} = {4}",
                             Z_Name_Table,
                             Send_Status.DB_Name,
                             NewStatus,
                             Code_W_Faktor.DB_Name,
                             Code_Faktor)
    End Function
    ''' <summary>
    ''' Marks an invoice as under cancellation by fixing Send_Status at 4, the code Send_StatusView
    ''' labels as cancellation in progress, and stores the cancellation serial and tracking id. If()
    ''' turns a Nothing argument into an empty string before Replace runs, and doubling single
    ''' quotes keeps the value inside its SQL literal, so A'B is written as 'A''B'. Note that the
    ''' {2} slot takes the serial's DB_Name and the {4} slot takes the serial's value, because the
    ''' arguments are listed in pairs.
    ''' </summary>
    Public Function SQL_Reject(Code_Faktor As Long, _Peygiry As String, _Serial As String) As String
        Return String.Format("UPDATE {0} SET {1} = {2},{3}='{4}',{5}='{6}' WHERE {7} = {8}",
                             Z_Name_Table,
                             Send_Status.DB_Name, 4,
                             Reject_Serial.DB_Name, If(_Serial, "").Replace("'", "''"),
                             Reject_Peygiry.DB_Name, If(_Peygiry, "").Replace("'", "''"),
                             Code_W_Faktor.DB_Name,
                             Code_Faktor)
    End Function
End Class
