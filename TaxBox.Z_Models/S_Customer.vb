' Describes the customer table for the model framework and builds the SQL that copies customers
' from an imported staging table into it. SQL_From_Excel wraps the SELECT from
' SQL_Form_Excell_Select in an INSERT whose column list follows the same order as the select's
' aliases, so the two methods must be changed together. Both take the target names from the column
' descriptors' DB_Name, but the staging table's column names are written directly into the SELECT
' text.
Imports ERP.Public.EMVC

Public Class S_Customer
    Inherits MVC_Classes
    Public Property Code_Customer As V_Object = New V_Object("Code_Customer", "کد مشتری", V_Object.DataType.T_Integer_Normal, 0, True, V_Object.List_View_Type.Default_Show)
    Public Property CustomerType As V_Object = New V_Object("CustomerType", "نوع شخص خریدار", V_Object.DataType.T_Status, 1, True, V_Object.List_View_Type.Custome_List)
    Public Property CustomerName As V_Object = New V_Object("CustomerName", "نام مشتری", V_Object.DataType.T_Varchar, 50, True, V_Object.List_View_Type.Default_Show)
    Public Property Mobile As V_Object = New V_Object("Mobile", "همراه", V_Object.DataType.T_TellNumber, 11, False, V_Object.List_View_Type.Default_Show)
    Public Property Code_S_City As V_Object = New V_Object("Code_S_City", "کد شهر", False, Table_Type.S_City, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)
    Public Property ADD_Customer As V_Object = New V_Object("ADD_Customer", "آدرس", V_Object.DataType.T_Varchar, 150, False, V_Object.List_View_Type.Custome_List)
    Public Property PostalCode As V_Object = New V_Object("PostalCode", "کد پستی", V_Object.DataType.T_Integer_Zero, 12, False, V_Object.List_View_Type.Custome_List)
    Public Property NationalCode As V_Object = New V_Object("NationalCode", "کد ملی", V_Object.DataType.T_Integer_Zero, 15, False, V_Object.List_View_Type.Custome_List)
    Public Property Shobe_CS As V_Object = New V_Object("Shobe_CS", "کد شعبه", V_Object.DataType.T_Integer_Zero, 10, False, V_Object.List_View_Type.Custome_List)
    Public Property EconomicalNumber As V_Object = New V_Object("EconomicalNumber", "شماره اقتصادی", V_Object.DataType.T_Integer_Zero, 11, False, V_Object.List_View_Type.Default_Show)
    Public Property Description As V_Object = New V_Object("Description", "توضیحات", V_Object.DataType.T_Varchar, 20000, False, V_Object.List_View_Type.Default_Show)
    Public Property Code_Store As V_Object = New V_Object("Code_Store", "کد فروشگاه", True, Table_Type.S_Store, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)
    Public Property Code_SF As V_Object = New V_Object("Code_SF", "کد مخاطب", V_Object.DataType.T_Long, 0, False, V_Object.List_View_Type.Default_Show)
    ''' <summary>
    ''' Acts as a computed column: the subquery reads the store name for the row's Code_Store
    ''' through alias F2. It relies on Code_Store being declared above it, since property
    ''' initializers run in declaration order.
    ''' </summary>
    Public Property Name_Store As V_Object = New V_Object("(Select " & New S_Store().Name_Store.DB_Name & " From " & New S_Store().Z_Name_Table & " F2 Where " & Table_TMP & "." & Code_Store.DB_Name & "= F2." & Code_Store.DB_Name & ")", "فروشگاه", V_Object.DataType.T_Varchar, 50, True, V_Object.List_View_Type.Code_Table)
    Public Property Status As V_Object = New V_Object("Status", "وضعیت", V_Object.DataType.T_Status, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Date_Create As V_Object = New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.T_Date_Time, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Date_Update As V_Object = New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.T_Date_Time, 0, True, V_Object.List_View_Type.Custome_List)
    Public Property Code_User As V_Object = New V_Object("Code_User", "کد کاربر", True, Table_Type.S_User_Setting, V_Object.List_View_Type.Custome_List, False, V_Object.DataType.T_Long)
    Public Property Save_Setting As V_Object = New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.T_Varchar, 50, True, V_Object.List_View_Type.Custome_List)
    Public Sub New()
        MyBase.new
        Z_Type = Table_Type.S_Customer
        Z_Caption = "مشتریان"
        Z_Name_Table = "S_Customer"
        Z_Name_PK = "Code_Customer"
        Z_Name_Caption = "CustomerName"
        Z_Name_Form = "frm_S_Customer"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.CRM

    End Sub
    ''' <summary>
    ''' Table_N names the staging table and is placed into the SQL text as given. The INSERT target
    ''' is written literally as S_Customer, which matches the Z_Name_Table set in the constructor.
    ''' The method only returns the text and does not run it.
    ''' </summary>
    Public Function SQL_From_Excel(Table_N As String) As String
        Dim sql As String = $"insert into S_Customer(
                {CustomerName.DB_Name}
                ,{CustomerType.DB_Name}
                ,{Mobile.DB_Name}
                ,{Code_S_City.DB_Name}
                ,{ADD_Customer.DB_Name}
                ,{PostalCode.DB_Name}
                ,{NationalCode.DB_Name}
                ,{Code_SF.DB_Name}
                ,{Code_Store.DB_Name},{Status.DB_Name},{Date_Create.DB_Name},{Code_User.DB_Name},{Date_Update.DB_Name},{Save_Setting.DB_Name}
                ) {SQL_Form_Excell_Select(Table_N)}
        "
        Return sql
    End Function
    ''' <summary>
    ''' Rows with a code of 0 or below are skipped, as are codes already imported (Code_SF in
    ''' S_Customer). A non-numeric code makes the CAST, and so the whole insert, fail. Distinct drops
    ''' only fully identical rows, so two rows with the same code that differ elsewhere are both
    ''' inserted.
    ''' </summary>
    Public Function SQL_Form_Excell_Select(Table_N As String) As String
        ' Columns are reshaped to fit S_Customer. LEFT cuts text to the stored lengths, so a
        ' 13-character mobile keeps its first 11 characters. CustomerType is shifted down by one,
        ' so 1 becomes 0 and 2 becomes 1. A missing Code_Store becomes 1, and the source
        ' Code_Customer is kept in Code_SF for later duplicate checks. Status and Code_User are
        ' set to 1, Save_Setting to 'Convert', and both dates to the server time. The ISNULL in
        ' the NOT IN subquery matters because a single NULL Code_SF would otherwise make NOT IN
        ' unknown for every row, and nothing would be imported.
        Return $"SELECT Distinct 
       LEFT(CustomerName,50) as {CustomerName.DB_Name}
      ,CAST(CustomerType AS INT) - 1 as {CustomerType.DB_Name}
	  ,LEFT(Mobile,11) as {Mobile.DB_Name}
      ,CAST(Code_S_City AS BIGINT) as {Code_S_City.DB_Name}
      ,LEFT(ADD_Customer,150)  as {ADD_Customer.DB_Name}
      ,LEFT(PostalCode,12) as {PostalCode.DB_Name}
      ,LEFT(NationalCode,15) as {NationalCode.DB_Name}
      ,Code_Customer AS {Code_SF.DB_Name}
      ,ISNULL(Code_Store,1) AS {Code_Store.DB_Name}
      ,1 as {Status.DB_Name}
      ,Getdate() as {Date_Create.DB_Name}
      ,1 as {Code_User.DB_Name}
      ,Getdate() as {Date_Update.DB_Name}
      ,'Convert' as {Save_Setting.DB_Name}
      FROM {Table_N} Where CAST(Code_Customer as bigint)  > 0 AND CAST(Code_Customer as bigint) Not in(Select ISNULL({Code_SF.DB_Name},0) From {Z_Name_Table})
    "
    End Function
End Class
