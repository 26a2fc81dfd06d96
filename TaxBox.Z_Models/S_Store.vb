' Defines the S_Store table model. Each property is a V_Object column descriptor built in the
' constructor, and the constructor then sets table-level metadata such as the table name, primary
' key and caption column. SQL_Sarresid_Connect does not touch that model state. It reads only the
' view names and column DB_Names of five other model objects and returns ALTER VIEW batches that
' point those views at tables in another SQL Server database. Nothing here runs the statements or
' keeps the database name.
Imports ERP.Public.EMVC

Public Class S_Store
    Inherits MVC_Classes
    ''' <summary>
    ''' Every column property is assigned in the constructor. The first string given to each
    ''' V_Object matches the property name, so a property added here also needs a matching New
    ''' V_Object line there.
    ''' </summary>
    Public Property Code_Store As V_Object
    Public Property Name_Store As V_Object
    Public Property TaxID As V_Object
    Public Property Code_Posti As V_Object
    Public Property Code_Meli As V_Object
    Public Property Code_Eghtesadi As V_Object
    Public Property Code_Shobe As V_Object
    Public Property Name_Rais As V_Object

    Public Property Mobile_Store As V_Object
    Public Property Tel1_Store As V_Object
    Public Property Tel2_Store As V_Object
    Public Property Fax_Store As V_Object

    Public Property Code_S_City As V_Object
    Public Property ShortDescription As V_Object
    Public Property Sarresid_DBName As V_Object
    Public Property Code_Picture As V_Object


    Public Property ADD_Store As V_Object
    Public Property PrivateKey As V_Object
    Public Property TaxServerURL As V_Object

    Public Property Status As V_Object
    Public Property Date_Create As V_Object
    Public Property Date_Update As V_Object
    Public Property Code_User As V_Object
    Public Property Save_Setting As V_Object
    ''' <summary>
    ''' Most descriptors use the overload taking name, caption, DataType, length, a flag and
    ''' List_View_Type. Only Code_Store, Name_Store, Name_Rais and Tel1_Store use
    ''' List_View_Type.Show; all the rest use Hide.
    ''' </summary>
    Public Sub New()
        Code_Store = New V_Object("Code_Store", "کد شعبه", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
        Name_Store = New V_Object("Name_Store", "نام شعبه", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
        TaxID = New V_Object("TaxID", "شناسه یکتا", V_Object.DataType.TEXT, 6, True, V_Object.List_View_Type.Hide)
        Code_Posti = New V_Object("Code_Posti", "کد پستی", V_Object.DataType.NUMERIC, 15, True, V_Object.List_View_Type.Hide)
        Code_Meli = New V_Object("Code_Meli", "کد ملی/ثبت", V_Object.DataType.NUMERIC, 15, True, V_Object.List_View_Type.Hide)
        Code_Eghtesadi = New V_Object("Code_Eghtesadi", "کد اقتصادی", V_Object.DataType.NUMERIC, 15, True, V_Object.List_View_Type.Hide)
        Code_Shobe = New V_Object("Code_Shobe", "کد شعبه", V_Object.DataType.NUMERIC, 10, False, V_Object.List_View_Type.Hide)
        Name_Rais = New V_Object("Name_Rais", "مسئول شعبه", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Show)

        Mobile_Store = New V_Object("Mobile_Store", "همراه", V_Object.DataType.MOBILE, 11, False, V_Object.List_View_Type.Hide)
        Tel1_Store = New V_Object("Tel1_Store", "تلفن", V_Object.DataType.TEL, 11, False, V_Object.List_View_Type.Show)
        Tel2_Store = New V_Object("Tel2_Store", "تلفن 2", V_Object.DataType.TEL, 11, False, V_Object.List_View_Type.Hide)
        Fax_Store = New V_Object("Fax_Store", "فکس", V_Object.DataType.TEL, 11, False, V_Object.List_View_Type.Hide)

        ' Foreign-key columns use a different overload. It takes the referenced Table_Type
        ' (S_City, S_Picture or S_User_Setting here) and passes DataType.FOREIGN_KEY last.
        Code_S_City = New V_Object("Code_S_City", "کد شهر", False, Table_Type.S_City, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
        ShortDescription = New V_Object("ShortDescription", "توضیحات", V_Object.DataType.TEXT, 200, False, V_Object.List_View_Type.Hide)
        Sarresid_DBName = New V_Object("Sarresid_DBName", "نام دیتابیس سررسید اشاره", V_Object.DataType.TEXT, 150, False, V_Object.List_View_Type.Hide)
        Code_Picture = New V_Object("Code_Picture", "تصویر", False, Table_Type.S_Picture, V_Object.List_View_Type.Hide, True, V_Object.DataType.FOREIGN_KEY)


        ADD_Store = New V_Object("ADD_Store", "آدرس", V_Object.DataType.TEXT, 150, False, V_Object.List_View_Type.Hide)
        PrivateKey = New V_Object("PrivateKey", "PrivateKey", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
        TaxServerURL = New V_Object("TaxServerURL ", "آدرس سرور", V_Object.DataType.TEXT, 200, False, V_Object.List_View_Type.Hide)

        Status = New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
        Date_Create = New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
        Date_Update = New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
        Code_User = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)

        Save_Setting = New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Hide)

        ' Z_Name_PK and Z_Name_Caption are plain strings that must equal the names given to
        ' Code_Store and Name_Store above. Renaming either column without updating them leaves
        ' them pointing at a name no descriptor has.
        Z_Type = Table_Type.Public
        Z_Caption = "شعبه"
        Z_Name_Table = "S_Store"
        Z_Name_PK = "Code_Store"
        Z_Name_Caption = "Name_Store"
        Z_Name_Form = "frm_S_Store"
        Z_Category = Category.Setting
        IS_Identity = True
        IS_VOIP = True
        IS_SMS = True
    End Sub

    ''' <summary>
    ''' Returns five batches in fixed order: header and detail views for the A_Faktor source, header
    ''' and detail views for the KH_Khadamat source, then the customer view. Each batch is
    ''' self-contained. ALTER VIEW fails in SQL Server when the view does not already exist, so this
    ''' only repoints existing views.
    ''' </summary>
    Public Function SQL_Sarresid_Connect(Name_DB As String) As List(Of String)

        ' Name_DB is spliced into N'...' literals and into the text given to EXEC('...'), where a
        ' single quote would end the string early. Quotes are therefore stripped, so "Shop'DB"
        ' becomes "ShopDB".
        Name_DB = Replace(Name_DB, "'", "")
        ' Inside the view bodies the database appears as a bracketed identifier. Doubling ']'
        ' stops a bracket in the name from closing it early, so "a]b" becomes "[a]]b]".
        Dim DB_Identifier As String = "[" & Replace(Name_DB, "]", "]]") & "]"
        ' Entity, like the four view models below, is read only for its table name and column
        ' DB_Names, so the generated view columns follow the model definitions.
        Dim Entity As New P_MeasurementUnits
        Dim SQL As New List(Of String)
        ' The True and False instances supply the two header views. The True one is filled from
        ' A_Faktor and FaktorD from KH_Khadamat, and the detail models pair up the same way.
        Dim Faktor As New V_Sarrsid_Faktor(True)
        Dim FaktorD As New V_Sarrsid_Faktor(False)
        Dim Faktor_DTL As New V_Sarrsid_FaktorItems(True)
        Dim Faktor_DTLD As New V_Sarrsid_FaktorItems(False)
        Dim Customer As New V_Sarresid_Sarfasl
        ' Each batch first checks master.sys.databases, and the IF body is skipped when no
        ' database has that name. Because the view text sits inside EXEC, it is only compiled when
        ' that database exists. Source tables are qualified with DB_Identifier, while S_Customer
        ' is not, so it resolves in the database where the view is altered. SUM_TaxA wraps both
        ' amounts in ISNULL, so Price_Mal NULL and Price_Avarez 500 give 500.
        SQL.Add($"IF EXISTS (SELECT name FROM master.sys.databases WHERE name = N'{Name_DB}') BEGIN EXEC('ALTER VIEW {Faktor.Z_Name_Table} AS 
                Select Code_F AS {Faktor.Code_W_Faktor.DB_Name}
                ,Date_F AS {Faktor.Date_W_Faktor.DB_Name}
                ,SN_F AS {Faktor.SN_Factor.DB_Name}
                ,(SELECT Code_Customer FROM S_Customer WHERE S_Customer.Code_SF =  F.Code_SF) AS {Faktor.Code_S_Customer.DB_Name}  
                ,Name_F AS {Faktor.CustomerName.DB_Name}
                ,SF.Meli_SF AS {Faktor.NationalCode.DB_Name}
                ,SF.Post_SF AS {Faktor.PostalCode.DB_Name}
                ,SF.Serial_SF AS {Faktor.EconomicalNumber.DB_Name}
                ,Sharh_F AS {Faktor.ShortDescription.DB_Name}
                ,Takhfif_F AS {Faktor.SUM_Dis.DB_Name}
                ,ISNULL(Price_Mal,0)+ ISNULL(Price_Avarez,0) AS {Faktor.SUM_TaxA.DB_Name}
                ,Price_Kol AS {Faktor.SUM_End.DB_Name}
                ,0 AS {Faktor.FaktorType.DB_Name}
                ,0 AS {Faktor.CustomerType.DB_Name}
                FROM {DB_Identifier}.dbo.A_Faktor F LEFT JOIN {DB_Identifier}.dbo.H_Sarfasl SF ON F.Code_SF = SF.Code_SF
                    WHERE Noe_F = 21
            ') END ")


        ' Quantity is Num_F times Zarib, e.g. 3 × 12 = 36. The unit code comes from matching
        ' Code_Vh to the unit model's OldCode and falls back to 0 when nothing matches. Tax_Rate
        ' is IS_Mal * 9, so 1 gives 9 and 0 gives 0. The INNER JOIN drops detail rows without an
        ' A_Faktor header.
        SQL.Add($"IF EXISTS (SELECT name FROM master.sys.databases WHERE name = N'{Name_DB}') BEGIN EXEC('ALTER VIEW {Faktor_DTL.Z_Name_Table} AS 
                SELECT 
                ID_FF AS {Faktor_DTL.ID_Faktor.DB_Name} 
                ,FF.Code_F AS {Faktor_DTL.Code_W_Faktor.DB_Name} 
                ,(SELECT Code_Product FROM P_Product WHERE P_Product.Code_SR =  FF.Code_K) AS {Faktor_DTL.Code_Product.DB_Name} 
                ,Num_F * Zarib AS {Faktor_DTL.Num_Factor.DB_Name} 
                ,ISNULL((SELECT {Entity.Code_P_MeasurementUnits.DB_Name} FROM {Entity.Z_Name_Table} WHERE {Entity.OldCode.DB_Name} = Code_Vh),0) AS {Faktor_DTL.Code_P_MeasurementUnits.DB_Name} 
                ,CAST(Price AS money) AS {Faktor_DTL.Price.DB_Name} 
                ,Takhfif AS {Faktor_DTL.Price_Dis.DB_Name} 
                ,IS_Mal * 9 AS {Faktor_DTL.Tax_Rate.DB_Name} 
                FROM {DB_Identifier}.dbo.A_Faktor_DTL FF 
	                INNER JOIN {DB_Identifier}.dbo.A_Faktor F ON FF.Code_F = F.Code_F 
            ') END ")

        ' Uses the same column aliases as the first view, so both header views expose identical
        ' column names. It reads KH_Khadamat with no row filter and casts Price_Kol to money.
        SQL.Add($"IF EXISTS (SELECT name FROM master.sys.databases WHERE name = N'{Name_DB}') BEGIN EXEC('ALTER VIEW {FaktorD.Z_Name_Table} AS 
                Select Code_KH AS {FaktorD.Code_W_Faktor.DB_Name}
                ,Date_KH AS {FaktorD.Date_W_Faktor.DB_Name}
                ,SN_KH AS {FaktorD.SN_Factor.DB_Name}
                ,(SELECT Code_Customer FROM S_Customer WHERE S_Customer.Code_SF =  F.Code_SF) AS {FaktorD.Code_S_Customer.DB_Name}
                ,Name_KH AS {FaktorD.CustomerName.DB_Name}
                ,SF.Meli_SF AS {FaktorD.NationalCode.DB_Name}
                ,SF.Post_SF AS {FaktorD.PostalCode.DB_Name}
                ,SF.Serial_SF AS {FaktorD.EconomicalNumber.DB_Name}
                ,Sharh_KH AS {FaktorD.ShortDescription.DB_Name}
                ,Takhfif_KH AS {FaktorD.SUM_Dis.DB_Name}
                ,ISNULL(Price_Mal,0)+ ISNULL(Price_Avarez,0) AS {FaktorD.SUM_TaxA.DB_Name}
                ,CAST(Price_Kol AS money) AS {FaktorD.SUM_End.DB_Name}
                ,0 AS {FaktorD.FaktorType.DB_Name}
                ,0 AS {FaktorD.CustomerType.DB_Name}
                FROM {DB_Identifier}.dbo.KH_Khadamat F LEFT JOIN {DB_Identifier}.dbo.H_Sarfasl SF ON F.Code_SF = SF.Code_SF
            ') END ")

        ' A service line appears only when its Code_KH has a header in KH_Khadamat and its
        ' Code_KHS has a row in KH_T_DTL. Code_KHS is exposed directly as the product code,
        ' whereas the first detail view looks the product up in P_Product.
        SQL.Add($"IF EXISTS (SELECT name FROM master.sys.databases WHERE name = N'{Name_DB}') BEGIN EXEC('ALTER VIEW {Faktor_DTLD.Z_Name_Table} AS 
                SELECT 
                ID_KH AS ID_Faktor
                ,KD.Code_KH AS {Faktor_DTLD.Code_W_Faktor.DB_Name} 
                ,KD.Code_KHS AS {Faktor_DTLD.Code_Product.DB_Name} 
                ,Num_KH AS {Faktor_DTLD.Num_Factor.DB_Name} 
                ,ISNULL((SELECT {Entity.Code_P_MeasurementUnits.DB_Name} FROM {Entity.Z_Name_Table} WHERE {Entity.OldCode.DB_Name} = Code_Vh),0) AS {Faktor_DTLD.Code_P_MeasurementUnits.DB_Name} 
                ,CAST(Price AS money) AS {Faktor_DTLD.Price.DB_Name} 
                ,Takhfif AS {Faktor_DTLD.Price_Dis.DB_Name} 
                ,IS_Mal * 9 AS {Faktor_DTLD.Tax_Rate.DB_Name} 
                FROM {DB_Identifier}.dbo.KH_Khadamat KH 
                    INNER JOIN {DB_Identifier}.dbo.KH_Khadamat_DTL KD ON KH.Code_KH = KD.Code_KH 
	                INNER JOIN {DB_Identifier}.dbo.KH_T_DTL KT ON KD.Code_KHS = KT.Code_KHS
            ') END ")


        ' Exposes accounts with IS_SFM = 1 that are not yet linked in S_Customer. The
        ' ISNULL(CODE_SF,0) matters because NOT IN against a list holding a NULL returns no rows,
        ' so a single S_Customer row without CODE_SF would otherwise empty the view. CustomerType
        ' is the constant 1 here, while the header views use 0.
        SQL.Add($"IF EXISTS (SELECT name FROM master.sys.databases WHERE name = N'{Name_DB}') BEGIN EXEC('ALTER VIEW {Customer.Z_Name_Table} AS 
                SELECT 
                Code_SF AS {Customer.Code_Customer.DB_Name}
                ,1 as {Customer.CustomerType.DB_Name}
                ,Name_SF AS {Customer.CustomerName.DB_Name}
                ,Mobile_SF AS {Customer.Mobile.DB_Name}
                ,Add_1_SF AS {Customer.ADD_Customer.DB_Name}
                ,Post_SF AS {Customer.PostalCode.DB_Name}
                ,Meli_SF AS {Customer.NationalCode.DB_Name}
                ,Meli_SF AS {Customer.EconomicalNumber.DB_Name}
                ,Code_SF AS {Customer.Code_SF.DB_Name}
                FROM {DB_Identifier}.dbo.H_Sarfasl WHERE IS_SFM = 1 AND Code_SF NOT IN(SELECT ISNULL(CODE_SF,0) FROM S_Customer)
            ') END ")
        ' The statements are returned unexecuted, and running them and handling any failure is
        ' left to the caller.
        Return SQL

    End Function


End Class
