Imports ERP.Public.EMVC

Public Class W_Faktor_Items
    Inherits MVC_Classes

    ''' <summary>
    ''' Sets the table metadata held by the MVC_Classes base. Z_Name_PK names ID_Faktor, the column
    ''' SQL_Select_ID returns. Z_Name_Table is the table that SQL_Select_ID, SQL_SUM_Calculate and
    ''' both Naghd updates read from or update, while the two inserts write to the staging table
    ''' instead.
    ''' </summary>
    Sub New()
        Z_Name_Table = "W_Faktor_Items"
        Z_Type = Table_Type.Table_and_View
        Z_Caption = "اقلام فاکتور فروش"
        Z_Name_PK = "ID_Faktor"
        ' This caption is an SQL expression, not plain text.
        Z_Name_Caption = "'رسید شماره ' + Ltrim(Code_W_Faktor)"
        Z_Name_Form = "frm_W_Faktor"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.TaxBox
        ' The staging table that SQL_From_Excel and SQL_From_Sarresid insert into.
        Z_Name_TMP = "W_Faktor_Items_TMP"
    End Sub

    Public Property ID_Faktor As New V_Object("ID_Faktor", "کد", V_Object.DataType.Dt_Integer, 0, True, V_Object.List_View_Type.List_Visible)
    Public Property NEWID_Faktor As New V_Object("NEWID_Faktor", "NEWID_Faktor", V_Object.DataType.Dt_Guid, 0, False, V_Object.List_View_Type.List_Show)

    Public Property Code_W_Faktor As New V_Object("Code_W_Faktor", "کد فاکتور", True, Table_Type.W_Faktor, V_Object.List_View_Type.List_Show, True, V_Object.DataType.Dt_Integer)
    Property Code_Product As New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.List_Visible, True, V_Object.DataType.Dt_Integer)
    ''' <summary>
    ''' Correlated subqueries like this one are shown in lists only. They pair the staging row
    ''' with the product through the alias F2.
    ''' </summary>
    Property SN_Product As New V_Object($"(Select {New P_Product().Sku.DB_Name} From {New P_Product().Z_Name_Table} F2 Where {Table_TMP}.{Code_Product.DB_Name}= F2.{Code_Product.DB_Name})", "شناسه محصول", V_Object.DataType.Dt_Varchar, 50, True, V_Object.List_View_Type.List_View_Only)
    ''' <summary>
    ''' Same correlated lookup as SN_Product, but it selects P_Product's Name_Product column instead
    ''' of Sku.
    ''' </summary>
    Property Name_Product As New V_Object($"(Select {New P_Product().Name_Product.DB_Name} From {New P_Product().Z_Name_Table} F2 Where {Table_TMP}.{Code_Product.DB_Name}= F2.{Code_Product.DB_Name})", "نام محصول", V_Object.DataType.Dt_Varchar, 50, True, V_Object.List_View_Type.List_View_Only)

    ''' <summary>
    ''' Quantity. Price_SUM, SQL_SUM_Calculate and both Naghd updates multiply it by Price to get
    ''' the line amount before discount.
    ''' </summary>
    Property Num_Factor As New V_Object("Num_Factor", "مقدار", V_Object.DataType.Dt_Guid, 0, True, V_Object.List_View_Type.List_Visible)
    Property Vazn As New V_Object("Vazn", "وزن خالص", V_Object.DataType.Dt_Guid, 0, True, V_Object.List_View_Type.List_Show)

    Property Code_P_MeasurementUnits As New V_Object("Code_P_MeasurementUnits ", "کد واحد اندازه گیری", True, Table_Type.P_MeasurementUnits, V_Object.List_View_Type.List_Show, True, V_Object.DataType.Dt_Integer)
    Property SN_MeasurementUnits As New V_Object($"(Select {New P_MeasurementUnits().SN_MU.DB_Name} From {New P_MeasurementUnits().Z_Name_Table} F2 Where {Table_TMP}.{Code_P_MeasurementUnits.DB_Name}= F2.{Code_P_MeasurementUnits.DB_Name})", "شناسه واحد", V_Object.DataType.Dt_Varchar, 50, True, V_Object.List_View_Type.List_View_Only)
    ''' <summary>
    ''' Selects P_Measurement Units' Z_Name_Caption rather than a plain column, so whatever
    ''' expression that class uses as its caption is placed inside this subquery.
    ''' </summary>
    Property Name_P_MeasurementUnits As New V_Object($"(Select {New P_MeasurementUnits().Z_Name_Caption} From {New P_MeasurementUnits().Z_Name_Table} F2 Where {Table_TMP}.{Code_P_MeasurementUnits.DB_Name}= F2.{Code_P_MeasurementUnits.DB_Name})", "واحد اندازه گیری", V_Object.DataType.Dt_Varchar, 50, True, V_Object.List_View_Type.List_View_Only)


    Property Price As New V_Object("Price", "قیمت", V_Object.DataType.Dt_Money, 0, True, V_Object.List_View_Type.List_Visible)
    ''' <summary>
    ''' Stored as the discount of the whole line. Both inserts multiply a per-piece discount by the
    ''' quantity, and every formula here subtracts it once, reading NULL as 0.
    ''' </summary>
    Property Price_Dis As New V_Object("Price_Dis", "تخفیف", V_Object.DataType.Dt_Money, 0, True, V_Object.List_View_Type.List_Visible)
    ''' <summary>
    ''' Computed in SQL and never stored. For example, 3 units at 500 with a discount of 100
    ''' gives 1400.
    ''' </summary>
    Property Price_SUM As New V_Object($"({Num_Factor.DB_Name} * {Price.DB_Name}) - ISNULL({Price_Dis.DB_Name},0)", "مبلغ کل", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_View_Only)

    ''' <summary>
    ''' A percentage: the inserts divide the discounted line amount by 100 and multiply by this rate
    ''' to get Tax_Price.
    ''' </summary>
    Property Tax_Rate As New V_Object("Tax_Rate", "نرخ مالیات", V_Object.DataType.Dt_Decimal, 0, False, V_Object.List_View_Type.List_Show)
    Property Tax_Price As New V_Object("Tax_Price", "مبلغ مالیات ارزش افزوده", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    ''' <summary>
    ''' Filled by the inserts as the discounted line amount plus Tax_Price. The inserts leave both
    ''' other-tax amounts NULL, so those amounts are not part of it.
    ''' </summary>
    Property SUM_Price As New V_Object("SUM_Price", "مبلغ نهایی", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Visible)
    Property Price_Naghd As New V_Object("Price_Naghd", "سهم نقدی از پرداخت", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_Naghd_Tax As New V_Object("Price_Naghd_Tax", "سهم مالیات از پرداخت", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)

    ''' <summary>
    ''' Both inserts set these currency fields to NULL. Only Price_ArzSSRV and Price_ArzSSCV are
    ''' read back here, summed as SUM_torv and SUM_tocv.
    ''' </summary>
    Property Price_Arz As New V_Object("Price_Arz", "میزان ارز", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_ArzTabdil As New V_Object("Price_ArzTabdil", "نرخ برابری ارز با ریال", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Arz_type As New V_Object("Arz_type", "نوع ارز", V_Object.DataType.Dt_Varchar, 20, False, V_Object.List_View_Type.List_Show)

    Property Price_ArzSSRV As New V_Object("Price_ArzSSRV", "ارزش ریالی کالا", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_ArzSSCV As New V_Object("Price_ArzSSCV", "ارزش ارزی کالا", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)

    ''' <summary>
    ''' Both other-tax groups are NULL after either insert. Their amounts, with NULL read as 0, are
    ''' added into SUM_TaxOther and into each line's gross amount in the Naghd updates.
    ''' </summary>
    Property Tax_Type_Other1 As New V_Object("Tax_Type_Other1", "موضوع سایر مالیات و عوارض", V_Object.DataType.Dt_Varchar, 20, False, V_Object.List_View_Type.List_Show)
    Property Tax_Rate_Other1 As New V_Object("Tax_Rate_Other1", "نرخ سایر مالیات", V_Object.DataType.Dt_Guid, 0, False, V_Object.List_View_Type.List_Show)
    Property Tax_Price_Other1 As New V_Object("Tax_Price_Other1", "مبلغ سایر مالیات", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)

    Property Tax_Type_Other2 As New V_Object("Tax_Type_Other2", "موضوع سایر وجوه قانونی", V_Object.DataType.Dt_Varchar, 20, False, V_Object.List_View_Type.List_Show)
    Property Tax_Rate_Other2 As New V_Object("Tax_Rate_Other2", "نرخ سایر وجوه قانونی", V_Object.DataType.Dt_Guid, 0, False, V_Object.List_View_Type.List_Show)
    Property Tax_Price_Other2 As New V_Object("Tax_Price_Other2", "مبلغ سایر وجوه قانونی", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)

    ''' <summary>
    ''' The inserts set these five columns to NULL, and no query in this class reads them.
    ''' </summary>
    Property Price_Ojrat As New V_Object("Price_Ojrat", "اجرت ساخت", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_Sod As New V_Object("Price_Sod", "سود فروش", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_Hagh As New V_Object("Price_Hagh", "حق العمل", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property Price_Ojrat_SUM As New V_Object("Price_Ojrat_SUM", "جمع اجرت/سود/حق العمل", V_Object.DataType.Dt_Money, 0, False, V_Object.List_View_Type.List_Show)
    Property PeymanCode As New V_Object("PeymanCode", "شناسه یکتای قرارداد", V_Object.DataType.Dt_Varchar_A_2, 20, False, V_Object.List_View_Type.List_Show)



    ''' <summary>
    ''' Finds the line IDs that belong to the invoice code passed as the parameter.
    ''' </summary>
    Function SQL_Select_ID() As Object
        ' The return type is Object, but the value is the SQL string. DB_Name_Param builds the
        ' equality condition, so the caller must bind the invoice code under the parameter name it
        ' produces.
        Return $"SELECT {ID_Faktor.DB_Name} FROM {Z_Name_Table} WHERE {Code_W_Faktor.DB_Name_Param(Nothing, " = ")}"
    End Function
    ''' <summary>
    ''' Returns one row of totals for the invoice with the given NEWID_Faktor. With no lines,
    ''' Count is 0 and every SUM is NULL. Price_Dis is the discount of the whole line, as the line
    ''' form enters it. SUM_End and SUM_Naghd_Tax have no ISNULL, so
    ''' rows with NULL in those columns are left out.
    ''' </summary>
    Function SQL_SUM_Calculate() As String
        ' Example with two lines, 2 × 600 with discount 200 and Tax_Price 90, and 1 × 100 with no
        ' discount and NULL Tax_Price: Count 2, SUM_BeforeDis 1300, SUM_Dis 200, SUM_AfterDis
        ' 1100, SUM_TaxA 90.
        Dim SQL = $"SELECT Count(*)
            ,SUM({Num_Factor.DB_Name} * {Price.DB_Name}) AS [SUM_BeforeDis]
            ,SUM(ISNULL({Price_Dis.DB_Name},0)) AS [SUM_Dis]
            ,SUM(({Num_Factor.DB_Name} * {Price.DB_Name}) - ISNULL({Price_Dis.DB_Name},0)) AS [SUM_AfterDis]
            ,SUM(ISNULL({Tax_Price.DB_Name},0)) AS [SUM_TaxA]
            ,SUM(ISNULL({Tax_Price_Other1.DB_Name},0)+ISNULL({Tax_Price_Other2.DB_Name},0)) AS [SUM_TaxOther]
            ,SUM({SUM_Price.DB_Name}) AS [SUM_End]
            ,SUM({Price_Naghd_Tax.DB_Name}) AS [SUM_Naghd_Tax]
            ,SUM(ISNULL({Vazn.DB_Name},0)) AS [SUM_Vazn]
            ,SUM(ISNULL({Price_ArzSSRV.DB_Name},0)) AS [SUM_torv]
            ,SUM(ISNULL({Price_ArzSSCV.DB_Name},0)) AS [SUM_tocv]   
        FROM {Z_Name_Table} WHERE {NEWID_Faktor.DB_Name_Param(Nothing, " = ")}"
        Return SQL
    End Function

    Function SQL_Naghd_Update_E() As String
        Return $"UPDATE {Z_Name_Table} SET 
             {Price_Naghd.DB_Name} = ((
                (ISNULL({Tax_Price.DB_Name},0))
                +(({Num_Factor.DB_Name}*{Price.DB_Name})-ISNULL({Price_Dis.DB_Name},0))
                +(ISNULL({Tax_Price_Other1.DB_Name},0))
                +(ISNULL({Tax_Price_Other2.DB_Name},0))
                )* @Naghd) /(@SUM +ISNULL({Tax_Price.DB_Name},0))
            ,{Price_Naghd_Tax.DB_Name} = CAST(({Tax_Price.DB_Name} * @Naghd) /(@SUM) AS DECIMAL(20,0))
        WHERE {NEWID_Faktor.DB_Name_Param(Nothing, " = ")} "
    End Function

    Function SQL_Naghd_Update() As String
        Return $"UPDATE {Z_Name_Table} SET 
             {Price_Naghd.DB_Name} = CAST(((
                (ISNULL({Tax_Price.DB_Name},0))
                +(({Num_Factor.DB_Name}*{Price.DB_Name})-ISNULL({Price_Dis.DB_Name},0))
                +(ISNULL({Tax_Price_Other1.DB_Name},0))
                +(ISNULL({Tax_Price_Other2.DB_Name},0))
                )* @Naghd) /(@SUMEND) AS BIGINT)
            ,{Price_Naghd_Tax.DB_Name} =CAST((CAST({Tax_Price.DB_Name} AS decimal ) * @Naghd)  /(@SUMEND) AS BIGINT)
        WHERE {NEWID_Faktor.DB_Name_Param(Nothing, " = ")} "
    End Function
    ''' <summary>
    ''' Builds an insert that copies spreadsheet rows into the staging table. Table_N is written
    ''' into the SQL as it stands, so it must be a table name whose columns F1 to F7 hold, in
    ''' order: product code, quantity, unit code, price, discount, tax rate and cash paid. The
    ''' sheet's discount is per piece; the line's is the quantity times it.
    ''' </summary>
    Function SQL_From_Excel(Table_N As String) As String
        ' Example: F2 = 2, F4 = 600, F5 = 100, F6 = 9 and F7 = 1090 give Price_Dis 200, a taxable
        ' base of 2 × 500 = 1000, Tax_Price 90 and SUM_Price 1090. Price_Naghd_Tax = 1090 − (1090
        ' / 109) × 100 = 90, which is the tax inside a tax-inclusive cash amount. Price_SUM later
        ' computes 2 × 600 − 200 = 1000 from these stored values, matching the base. Every row
        ' shares the bound @NEWID_Faktor and @Code_Data.
        Dim SQL = $"Insert into W_Faktor_Items_TMP (NEWID_Faktor, Code_W_Faktor, Code_Product, Num_Factor, Code_P_MeasurementUnits, Price, Price_Dis, Tax_Rate, Tax_Price, SUM_Price, Price_Naghd, Price_Naghd_Tax, Price_Arz, Price_ArzTabdil, Arz_type, Tax_Type_Other1, Tax_Rate_Other1, Tax_Price_Other1, Tax_Type_Other2, Tax_Rate_Other2, Tax_Price_Other2, Price_Ojrat, Price_Sod, Price_Hagh, Price_Ojrat_SUM, PeymanCode, Date_Update)
        SELECT @NEWID_Faktor
        ,@Code_Data as {Code_W_Faktor.DB_Name}
        ,F1 as {Code_Product.DB_Name} 
        ,F2 as {Num_Factor.DB_Name} 
        ,F3 AS {Code_P_MeasurementUnits.DB_Name} 
        ,F4 as {Price.DB_Name} 
        ,F2*F5 as {Price_Dis.DB_Name} 
        ,F6 as {Tax_Rate.DB_Name} 
        ,(((F2* (F4-F5))/100)*F6) as {Tax_Price.DB_Name} 
        ,(((F2* (F4-F5))/100)*F6) + (F2* (F4-F5)) as {SUM_Price.DB_Name} 
        ,F7 as {Price_Naghd.DB_Name} 
        ,F7 - (F7/ (100 + F6)) * 100  AS {Price_Naghd_Tax.DB_Name} 
        ,NULL AS {Price_Arz.DB_Name} 
        ,NULL AS {Price_ArzTabdil.DB_Name} 
        ,NULL AS {Arz_type.DB_Name} 
        ,NULL AS {Tax_Type_Other1.DB_Name} 
        ,NULL AS {Tax_Rate_Other1.DB_Name} 
        ,NULL AS {Tax_Price_Other1.DB_Name} 
        ,NULL AS {Tax_Type_Other2.DB_Name} 
        ,NULL AS {Tax_Rate_Other2.DB_Name} 
        ,NULL AS {Tax_Price_Other2.DB_Name} 
        ,NULL AS {Price_Ojrat.DB_Name} 
        ,NULL AS {Price_Sod.DB_Name} 
        ,NULL AS {Price_Hagh.DB_Name} 
        ,NULL AS {Price_Ojrat_SUM.DB_Name} 
        ,NULL AS {PeymanCode.DB_Name} 
        ,Getdate()
        FROM {Table_N}
        "
        Return SQL
    End Function
    ''' <summary>
    ''' Copies the lines of one stored invoice, chosen by the Code_W_Faktor parameter, into the
    ''' staging table. Price, Price_Dis and Tax_Rate in the tax formulas are unqualified, so
    ''' they resolve to columns of the same name in the source view, whose discount is per piece;
    ''' the line's is the quantity times it. Both cash shares start at 0 until a Naghd update fills them.
    ''' </summary>
    Function SQL_From_Sarresid(IS_Faktor As Boolean) As String
        ' IS_Faktor goes only to V's constructor. The source table and every source column name
        ' below come from V.
        Dim V As New V_Sarrsid_FaktorItems(IS_Faktor)
        ' Unlike SQL_From_Excel, this copies Code_W_Faktor from the source row rather than binding
        ' it. Only @NEWID_Faktor and the parameter from V.Code_W_Faktor.DB_Name_Param need values.
        ' A source row with quantity 2, price 600, per-piece discount 100 and rate 9 yields
        ' Price_Dis 200, Tax_Price 90, SUM_Price 1090 and both cash shares 0.
        Dim SQL = $"Insert into W_Faktor_Items_TMP (NEWID_Faktor, Code_W_Faktor, Code_Product, Num_Factor, Code_P_MeasurementUnits, Price, Price_Dis, Tax_Rate, Tax_Price, SUM_Price, Price_Naghd, Price_Naghd_Tax, Price_Arz, Price_ArzTabdil, Arz_type, Tax_Type_Other1, Tax_Rate_Other1, Tax_Price_Other1, Tax_Type_Other2, Tax_Rate_Other2, Tax_Price_Other2, Price_Ojrat, Price_Sod, Price_Hagh, Price_Ojrat_SUM, PeymanCode, Date_Update)
        SELECT @NEWID_Faktor
        ,{V.Code_W_Faktor.DB_Name} as {Code_W_Faktor.DB_Name}
        ,{V.Code_Product.DB_Name} as {Code_Product.DB_Name} 
        ,{V.Num_Factor.DB_Name} as {Num_Factor.DB_Name} 
        ,{V.Code_P_MeasurementUnits.DB_Name}  AS {Code_P_MeasurementUnits.DB_Name} 
        ,{V.Price.DB_Name} as {Price.DB_Name} 
        ,{V.Num_Factor.DB_Name}*{V.Price_Dis.DB_Name} as {Price_Dis.DB_Name} 
        ,{V.Tax_Rate.DB_Name} as {Tax_Rate.DB_Name} 
        ,((({V.Num_Factor.DB_Name}* ({Price.DB_Name} -{Price_Dis.DB_Name}))/100)*{Tax_Rate.DB_Name}) as {Tax_Price.DB_Name} 
        ,((({V.Num_Factor.DB_Name}* ({Price.DB_Name} -{Price_Dis.DB_Name}))/100)*{Tax_Rate.DB_Name}) + ({V.Num_Factor.DB_Name}* ({Price.DB_Name} -{Price_Dis.DB_Name})) as {SUM_Price.DB_Name} 
        ,0 as {Price_Naghd.DB_Name} 
        ,0 AS {Price_Naghd_Tax.DB_Name} 
        ,NULL AS {Price_Arz.DB_Name} 
        ,NULL AS {Price_ArzTabdil.DB_Name} 
        ,NULL AS {Arz_type.DB_Name} 
        ,NULL AS {Tax_Type_Other1.DB_Name} 
        ,NULL AS {Tax_Rate_Other1.DB_Name} 
        ,NULL AS {Tax_Price_Other1.DB_Name} 
        ,NULL AS {Tax_Type_Other2.DB_Name} 
        ,NULL AS {Tax_Rate_Other2.DB_Name} 
        ,NULL AS {Tax_Price_Other2.DB_Name} 
        ,NULL AS {Price_Ojrat.DB_Name} 
        ,NULL AS {Price_Sod.DB_Name} 
        ,NULL AS {Price_Hagh.DB_Name} 
        ,NULL AS {Price_Ojrat_SUM.DB_Name} 
        ,NULL AS {PeymanCode.DB_Name} 
        ,Getdate()
        FROM {V.Z_Name_Table}
            WHERE {V.Code_W_Faktor.DB_Name_Param(Nothing, " = ")}
        "
        Return SQL
    End Function
End Class
