' Wraps the data service held in WS_Data with the calls the forms use to read, save, list, delete
' and look up records described by MVC_Classes objects. Most wrappers pass their arguments through
' unchanged. On a failed call they show an error box captioned with the object's Z_Caption or a
' form name, then return False. The find helpers instead return the service's value directly and
' show no message. The temporary-table helpers insert, update and delete rows on a work table, and
' Data_TMP_Save hands both the temporary and permanent objects to the service with a master key
' name. At startup, Data_Check_First reaches the database and Data_Check_Version compares the
' program version with the stored version history.
Imports System.Data.SqlClient
Imports ERP.Data
Imports ERP.Public
Imports ERP.Tools
Imports TaxBox.Z_Models

Imports ERP.WebService

Module Public_Data
    ''' <summary>
    ''' One shared service instance that every function in this module calls, so every read and
    ''' write leaves the module through it.
    ''' </summary>
    Public WS_Data As New WS_Data_Class


#Region "Error"

    ''' <summary>
    ''' Shows the save-failure message as an error box; Caption, when given, names the table or form
    ''' involved.
    ''' </summary>
    Private Sub Error_Box_Save(Optional ByVal Caption As String = Nothing)
        Public_Main.PM_MsgBox("خطا در ذخیره اطلاعات", Msg_Type.Error, Caption)
    End Sub

    ''' <summary>
    ''' Same as Error_Box_Save but with the retrieval-failure message; the read and list wrappers
    ''' use it.
    ''' </summary>
    Private Sub Error_Box_Open(Optional ByVal Caption As String = Nothing)
        Public_Main.PM_MsgBox("خطا در دریافت اطلاعات", Msg_Type.Error, Caption)
    End Sub

#End Region

#Region "Class"

    ''' <summary>
    '''       Data_Get(CLS_MAIN_DETAILS, 53)
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Code_Data"></param>
    ''' <param name="xPA"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_Get(ByVal xCls_Object As MVC_Classes, Optional ByVal Code_Data As Double = 0, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As Boolean
        ' The service receives the object, the code and any extra parameters or SQL; a False
        ' result shows the retrieval error under the object's caption.
        If Not WS_Data.WS_Data_Table_Open_Class(xCls_Object, Code_Data, xPA, Optional_SQL) Then
            Error_Box_Open(xCls_Object.Z_Caption)
            Return False
        End If
        If (xCls_Object IsNot Nothing) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    '''   Set Data
    '''   Return Code_Radif
    '''   CLST().Table_Type = CLST().Table_Type.X_Customer
    '''   Dim xCLS_Customer = LoadClass(CLST)
    '''   Get_Data(xCLS_Customer, 5263)
    '''   
    '''   xCLS_Customer.Code_X_Customer.Value = 12
    '''   xCLS_Customer.Name_X_Customer.Value = "AA"
    '''         Set_Data(xCLS_Customer, 0)
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Code_Data"></param>
    ''' <returns></returns>
    Public Function Data_Set(ByVal xCls_Object As MVC_Classes, Optional ByVal Code_Data As Double = 0, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByRef ID_IDENTITY As Double = 0) As Boolean
        ' Holds any SqlException the service reports, so the message can tell duplicate data apart
        ' from other save failures.
        Dim e As SqlException = Nothing
        ' Code_Data 0 is the default, as in the usage sample above; ID_IDENTITY is ByRef and
        ' passed straight on, so whatever the service writes to it reaches the caller.
        If Not WS_Data.WS_Data_Table_Save_Class(xCls_Object, Code_Data, xPA, ID_IDENTITY, e) Then

            ' 2627 is SQL Server's error for a violated primary key or unique constraint, so it
            ' gets the duplicate-data message instead of the generic one.
            If e.Number = 2627 Then
                Public_Main.PM_MsgBox("اطلاعات تکراری است", Msg_Type.Error, xCls_Object.Z_Caption)
            Else
                ' The exception text is appended directly to the caption, so the box title carries
                ' the database's own error message.
                Error_Box_Save(xCls_Object.Z_Caption & e.Message)
            End If
            Return False
        End If
        Return True
    End Function


    Public Function Data_List(ByRef xCls_Object As MVC_Classes, ByRef Data_Table As DataTable, Optional ByVal Optional_SQL As String = Nothing, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal SQL_Order As String = Nothing, Optional ByVal SQL_Top_Select As String = Nothing, Optional ByVal Optional_Objects As List(Of String) = Nothing, Optional ByVal IS_Multi_Select As Boolean = False) As Boolean
        ' A missing object returns False at once with no message box, since there is no caption to
        ' show.
        If (xCls_Object Is Nothing) Then Return False
        ' Filters, ordering, the top clause, extra column names and the multi-select flag all go
        ' to the service unchanged; the rows come back in the ByRef Data_Table.
        If Not WS_Data.WS_Data_Table_List_Class(xCls_Object, Data_Table, xPA, Optional_SQL, SQL_Order, SQL_Top_Select, Optional_Objects, IS_Multi_Select) Then
            Error_Box_Open(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function

    Public Function Data_List_Name(ByVal xCls_Object As MVC_Classes, ByVal Find_Name As String, ByRef Data_Table As DataTable) As Boolean
        ' Lists rows matching Find_Name into Data_Table; a failure shows the retrieval error under
        ' the object's caption.
        If Not WS_Data.WS_Data_List_Name(xCls_Object, Find_Name, Data_Table) Then
            Error_Box_Open(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function



#End Region

#Region "Master"

    Public Function Data_Data_PR(ByVal Name_PR As String, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByRef ID_IDENTITY As Double = 0) As Boolean
        ' Runs a named procedure or SQL text with optional parameters; ID_IDENTITY is ByRef, so
        ' the service's value flows back to the caller.
        If Not WS_Data.WS_Data_Data_PR(Name_PR, xPA, ID_IDENTITY) Then
            Error_Box_Save()
            Return False
        End If
        Return True
    End Function

    Public Function Data_Table_List_SQL(ByVal Name_Caption As String, ByRef Data_Table As DataTable, ByVal SQL_Command As String, Optional ByVal xPA As Data_ParametrCollection = Nothing) As Boolean
        ' Runs arbitrary SQL into Data_Table; Name_Caption goes only to the service, and a failure
        ' shows the save message with no caption.
        If Not WS_Data.WS_Data_Table_List_SQL(Name_Caption, Data_Table, SQL_Command, xPA) Then
            Error_Box_Save()
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Tables SQL
    ''' </summary>
    ''' <param name="Form_Name"></param>
    ''' <param name="Data_Table"></param>
    ''' <param name="QueryString"></param>
    ''' <param name="Params"></param>
    ''' <param name="ErrorObject"></param>
    ''' <returns></returns>
    Public Function Data_Data_PR(ByVal Form_Name As String, ByRef Data_Table As DataTable, ByVal QueryString As String, Optional ByVal Params As Data_ParametrCollection = Nothing, Optional ByRef ErrorObject As Exception = Nothing) As Boolean
        ' Overload taking a form name and query text; ErrorObject is ByRef, so the service can
        ' hand its exception back alongside the message box.
        If Not WS_Data.WS_Data_Data_PR(Form_Name, Data_Table, QueryString, Params, ErrorObject) Then
            Error_Box_Save(Form_Name)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    '''   Data_Data_PR("Name_PR", xPA, 1)
    ''' </summary>
    ''' <param name="Form_Name">Name_Form</param>
    ''' <param name="Name_PR">Name_PR</param>
    ''' <param name="DBS"></param>
    ''' <param name="xPA"></param>
    ''' <returns></returns>
    Public Function Data_Data_PR(ByVal Form_Name As String, ByVal Name_PR As String, ByRef DBS As DataSet, xPA As Data_ParametrCollection) As Boolean
        ' Overload that fills a DataSet from the named procedure; a DataSet can hold more than one
        ' result table.
        If Not WS_Data.WS_Data_Data_PR(Form_Name, Name_PR, DBS, xPA) Then
            Error_Box_Save(Form_Name)
            Return False
        End If
        Return True
    End Function

    Public Function Data_Delete(ByVal xCls_Object As MVC_Classes, ByVal Code_Data As Double, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As Boolean
        ' Deletes the row with Code_Data, optionally narrowed by extra parameters or SQL; a
        ' failure shows the save error.
        If Not WS_Data.WS_Data_Delete(xCls_Object, Code_Data, xPA, Optional_SQL) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function

    Public Function Data_Table_To_SQL(ByVal Form_Name As String, ByVal TableName As String, ByRef MyTable As DataTable, Optional ByRef Error_Back As String = Nothing) As Boolean
        ' Writes MyTable to the database table TableName; Error_Back is ByRef, so error text from
        ' the service can reach the caller.
        If Not WS_Data.WS_Data_Table_To_SQL(Form_Name, TableName, MyTable, Error_Back) Then
            Error_Box_Save(Form_Name)
            Return False
        End If
        Return True
    End Function

#End Region

#Region "TMP"
    ''' <summary>
    '''       Data_TMP_Insert(CLS_MAIN_DETAILS, CLS_MAIN_DETAILS.NEWID_FAKTOR.DB_Name.ToString, X_NEWID)
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Column_Name"></param>
    ''' <param name="GUID_Value"></param>
    ''' <param name="xPA"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_TMP_Insert(ByVal xCls_Object As MVC_Classes, ByVal Column_Name As String, GUID_Value As Object, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As Boolean
        ' Adds a work-table row keyed by GUID_Value in Column_Name, as in the sample where the new
        ' invoice id is the key.
        If Not WS_Data.WS_Data_TMP_Insert(xCls_Object, Column_Name, GUID_Value, xPA, Optional_SQL) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    '''       Data_TMP_Delete(CLS_MAIN_DETAILS, GUID_MAIN, CLS_MAIN_DETAILS.NEWID_FAKTOR.DB_Name.ToString, SqlDbType.UniqueIdentifier)
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Column_Name"></param>
    ''' <param name="Type_Column"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_TMP_Delete(ByVal xCls_Object As MVC_Classes, ByVal Value As Object, ByVal Column_Name As String, ByVal Type_Column As SqlDbType, Optional ByVal Optional_SQL As String = Nothing) As Boolean
        ' Removes work-table rows where Column_Name matches Value, with Type_Column giving the SQL
        ' type used for that value.
        If Not WS_Data.WS_Data_TMP_Delete(xCls_Object, Value, Column_Name, Type_Column, Optional_SQL) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        ' After a successful delete, a Data_Max result of 1 triggers a TRUNCATE of the whole
        ' table, which in SQL Server also resets its identity seed; the TRUNCATE's result is not
        ' checked, so the function returns True either way.
        If Data_Max(xCls_Object) = 1 Then
            Dim Out_Return As Double
            WS_Data.WS_Data_Data_PR($"TRUNCATE TABLE {xCls_Object.Z_Name_Table} ", Nothing, Out_Return)
        End If
        Return True
    End Function

    Public Function Data_TMP_Update(ByVal xCls_Object As MVC_Classes, ByVal Column_Name As String, ByVal Optional_SQL As String, ByVal xPA As Data_ParametrCollection) As Boolean
        ' Uses the four-argument service update, unlike Data_TMP_Update_SQL, which also passes a
        ' column value.
        If Not WS_Data.WS_Data_TMP_Update(xCls_Object, Column_Name, Optional_SQL, xPA) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    '''       Data_TMP_Update_SQL(CLS_MAIN_DETAILS, CLS_MAIN_DETAILS.Name_TypeDetails.DB_Name.ToString, "Select Name_TypeDetails From BUY_TypeDetails Where Code_TypeDetails = 3 ")
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Column_Name"></param>
    ''' <param name="Column_Value"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <param name="xPA"></param>
    ''' <returns></returns>
    Public Function Data_TMP_Update_SQL(ByVal xCls_Object As MVC_Classes, ByVal Column_Name As String, ByVal Column_Value As String, Optional ByVal Optional_SQL As String = Nothing, Optional ByVal xPA As Data_ParametrCollection = Nothing) As Boolean
        ' Column_Value is text such as the subselect in the sample above, passed to the service's
        ' five-argument update.
        If Not WS_Data.WS_Data_TMP_Update(xCls_Object, Column_Name, Column_Value, Optional_SQL, xPA) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    '''         Dim SH_Order_Temp As New B_Buy_TMP 
    '''         Dim SH_Order As New B_Buy
    '''         Data_Save_TMP(SH_Order_Temp, SH_Order, Code_Data, "Code_B_Buy")
    ''' </summary>
    ''' <param name="xCls_Object_TMP"></param>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Code_Data"></param>
    ''' <param name="Name_Master_PK"></param>
    ''' <param name="xPA"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_TMP_Save(ByVal xCls_Object_TMP As MVC_Classes, ByVal xCls_Object As MVC_Classes, ByVal Code_Data As Double, ByVal Name_Master_PK As String, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As Boolean
        ' Hands both objects, the master code and the key column name to the service; a failure is
        ' captioned with the permanent object's caption, not the temporary one's.
        If Not WS_Data.WS_Data_TMP_Save(xCls_Object_TMP, xCls_Object, Code_Data, Name_Master_PK, xPA, Optional_SQL) Then
            Error_Box_Save(xCls_Object.Z_Caption)
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Optional"
    ''' <summary>
    ''' Declared without a return type, so callers receive the Boolean as Object.
    ''' </summary>
    Public Function DATA_RESEED_Identity(ByVal Name_Table As String)

        ' Single quotes in the name are doubled so the name stays inside the string literal, for
        ' example Sale's becomes Sale''s; RESEED, 1 sets the table's current identity value to 1.
        If Not WS_Data.WS_Data_Data_PR($"DBCC CHECKIDENT ('{Replace(Name_Table, "'", "''")}', RESEED, 1);") Then ' DBCC CHECKIDENT ('[TABLE_NAME]', RESEED, 1);
            Error_Box_Save(Name_Table)
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' Saves the picture data with its attributes and returns its code.
    ''' </summary>
    ''' <param name="PictureData">The binary data of the picture.</param>
    ''' <param name="Code_Picture"></param>
    ''' <param name="Name_S_Picture"></param>
    ''' <param name="MimeType"></param>
    ''' <param name="TitleAttribute"></param>
    ''' <param name="AltAttribute"></param>
    ''' <returns>Returns the picture code if successful; otherwise, returns 0.</returns>
    Public Function Data_Save_Picture(PictureData As Object, Code_Picture As Long, Optional Name_S_Picture As String = Nothing, Optional MimeType As String = Nothing, Optional TitleAttribute As String = Nothing, Optional AltAttribute As String = Nothing) As Long
        ' Fills a fresh picture object from the arguments and stamps Date_Update with the local
        ' clock before saving.
        Dim xCls As New S_Picture
        xCls.Code_S_Picture.Value = Code_Picture
        xCls.PictureData.Value = PictureData
        xCls.Name_S_Picture.Value = Name_S_Picture
        xCls.MimeType.Value = MimeType
        xCls.TitleAttribute.Value = TitleAttribute
        xCls.AltAttribute.Value = AltAttribute
        xCls.Date_Update.Value = Now
        Dim x_ID As Double
        ' The save goes through the object's own save procedure with Code_Picture as the code, and
        ' the service's result comes back in x_ID.
        If WS_Data.WS_Data_Save_SP(xCls, Code_Picture, xCls.SP_Picture_Save, x_ID) Then
            ' x_ID is a Double, so returning it as Long rounds it to a whole number.
            Return x_ID
        Else
            Error_Box_Save(xCls.Z_Caption)
            ' Nothing converts to 0 for a Long, which is the failure value the summary describes.
            Return Nothing
        End If
    End Function

#End Region


#Region "Combo Box"


    ''' <summary>
    ''' </summary>
    ''' <param name="xCls_Type"></param>
    ''' <param name="xCombox"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_Fill_Combo(ByVal xCls_Type As MVC_Classes.Table_Type, ByRef xCombox As UC_ComboBox, Optional ByVal Optional_SQL As String = Nothing, Optional ByVal xPA As Data_ParametrCollection = Nothing) As Boolean
        ' Loads the class for the requested table type so its caption column, key column and table
        ' name can build the query.
        Dim xCls As MVC_Classes = MVC_MDLS.Load_Class(xCls_Type)
        ' Only rows with a positive key are listed; Optional_SQL is appended as raw text, so it
        ' must begin with its own connective such as And.
        Dim SQL As String = $" Select {xCls.Z_Name_Caption},{xCls.Z_Name_PK} From {xCls.Z_Name_Table} Where {xCls.Z_Name_PK} > 0 "
        SQL += Optional_SQL
        Dim Data_Table As New DataTable
        If WS_Data.WS_Data_Table_List_SQL(xCls.Z_Caption, Data_Table, SQL, xPA) Then
            ' Items_Code is resized to the row count, so an empty result leaves a zero-length
            ' array; entry i holds the key for the i-th caption added, which lines up with item
            ' positions only if the combo list starts empty.
            ReDim xCombox.Items_Code(Data_Table.Rows.Count - 1)
            For i As Integer = 0 To Data_Table.Rows.Count - 1
                xCombox.Items.Add(Data_Table.Rows(i).Item(0))
                ' Column 1 is the key and column 0 the caption, following the SELECT order above.
                xCombox.Items_Code(i) = CType(Data_Table.Rows(i).Item(1), Double)
            Next
            Return True
        Else
            ' A failure here returns False without a message box, unlike the other wrappers.
            Return False
        End If
    End Function


#End Region

#Region "Find - Code"

    ''' <summary>
    '''    Dim xName_Product As String 
    '''         Dim xCode_Product As Double
    '''         xCode_Product = Data_Code_Find(Cls_Product , xName_Product )
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Code_Data"></param>
    ''' <param name="xPA"></param>
    '''  <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_Name_Find(ByVal xCls_Object As MVC_Classes, ByVal Code_Data As Double, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As String
        ' Pass-through with no message box; the caller must judge the returned name itself.
        Return WS_Data.WS_Data_Name_Find(xCls_Object, Code_Data, xPA, Optional_SQL)
    End Function

    Public Function Data_Find_Data(ByVal xCls_Object As MVC_Classes, ByVal X_Data As Object, ByVal X_Find_Data As EMVC.V_Object, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing, Optional ByVal Return_Data As EMVC.V_Object = Nothing) As String
        ' Passes the search value, the column object to match and the optional column to return
        ' straight to the service, with no message on failure.
        Return WS_Data.WS_Data_Find_Data(xCls_Object, X_Data, X_Find_Data, xPA, Optional_SQL, Return_Data)
    End Function

    ''' <summary>
    '''       If Not Data_Find_Data_PR(, xPA, Results) Then
    '''      Error_Box_Open()
    '''      Data_Find_Data_PR = 0
    '''      Exit Function
    '''  End If
    ''' </summary>
    ''' <param name="PR_Name"></param>
    ''' <param name="xPA"></param>
    ''' <param name="Results"></param>
    ''' <returns></returns>
    Public Function Data_Find_Data_PR(ByVal PR_Name As String, ByVal xPA As Data_ParametrCollection, Optional ByRef Results As List(Of Object) = Nothing) As Object
        ' Returns whatever the service returns, as Object; Results is ByRef, so any list the
        ' service fills reaches the caller.
        Return WS_Data.WS_Data_Find_Data_PR(PR_Name, xPA, Results)
    End Function


    ''' <summary>
    '''     Dim Name_Product As String
    '''     Dim Code_Product = Data_Code_Find(CLS_PRODUCT, Name_Product)
    ''' </summary>
    ''' <param name="xCls_Object"></param>
    ''' <param name="Name_Data"></param>
    ''' <param name="xPA"></param>
    ''' <param name="Optional_SQL"></param>
    ''' <returns></returns>
    Public Function Data_Code_Find(ByVal xCls_Object As MVC_Classes, ByRef Name_Data As String, Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal Optional_SQL As String = Nothing) As Double
        ' Name_Data is ByRef and passed straight on, so any change the service makes to it reaches
        ' the caller.
        Return WS_Data.WS_Data_Code_Find(xCls_Object, Name_Data, xPA, Optional_SQL)
    End Function


    Public Function Data_GetDateTime() As Date
        ' The date comes from the data service rather than from the local Now.
        Return WS_Data.WS_Data_GetDateTime()
    End Function


#End Region

#Region "NOE"


    Public Function Data_Max(ByVal xCls_Object As MVC_Classes) As Long
        ' The service value is converted to Long; Data_TMP_Delete compares this result with 1.
        Return CType(WS_Data.WS_Data_Max(xCls_Object), Long)
    End Function

#End Region


#Region "Barcode"

    Public Function Data_Barcode(ByVal Barcode As String) As Long
        Dim xData_Pro As New Data_ParametrCollection
        Dim xP As New P_Product
        ' The barcode goes in as a VarChar parameter named @Barcode for the SQL text that
        ' GET_Barcode returns.
        xData_Pro.Add("@Barcode", SqlDbType.VarChar, Barcode)
        Dim SQL As String = "Select " & xP.GET_Barcode()
        ' The found value is converted implicitly to Long on return.
        Return WS_Data.WS_Data_Find_Data_PR(SQL, xData_Pro)
    End Function

    Public Function Data_Get_Barcode_By_Name(ByVal Name_Product As String) As String
        Dim xData_Pro As New Data_ParametrCollection
        Dim xP As New P_Product
        ' The name is set through the Name_Product column object, so that object, not a literal,
        ' supplies the parameter's name and type.
        xP.Name_Product.Set_Param(xData_Pro, Name_Product)
        Dim SQL As String = "Select " & xP.GET_Barcode_By_Name()
        Return WS_Data.WS_Data_Find_Data_PR(SQL, xData_Pro)
    End Function

#End Region

#Region "Picture"

    ''' <summary>
    ''' Declared without a return type, so it returns Object: the picture data on success, Nothing
    ''' otherwise.
    ''' </summary>
    Public Function Data_Load_Picture(Code_Picture As Long)
        ' بارگذاری اطلاعات عکس در کلاس مربوطه
        Dim xCls_Picture As New S_Picture
        ' The service loads the record with the given code into xCls_Picture through the object's
        ' load procedure.
        If WS_Data.WS_Data_Load_SP(xCls_Picture, xCls_Picture.SP_Picture_Load(), Code_Picture) Then
            Return xCls_Picture.PictureData.Value
        End If
        Return Nothing
    End Function


#End Region

#Region "POS"

    ''' <summary>
    ''' Links POS payment rows to their order. Every payment row whose NEWID_Faktor equals the
    ''' parameter takes the Code_Order of the order row that has the same NEWID_Faktor.
    ''' </summary>
    Public Function Data_GUID_POS(ByVal GUID_Fakotr As Decimal) As Boolean
        Dim xPA As New Data_ParametrCollection
        Dim xPay As New SH_Payment_Pos
        Dim [xOR] As New SH_Order
        xPay.NEWID_Faktor.Set_Param(xPA, GUID_Fakotr)
        Dim SQL As String
        ' Table and column names come from the model objects, and only the NEWID_Faktor value is a
        ' parameter; if no order row matches, the subselect sets Code_Order to NULL.
        SQL = $"Update {xPay.Z_Name_Table} SET {xPay.Code_Order.DB_Name} = (Select {[xOR].Code_Order.DB_Name} From {[xOR].Z_Name_Table} Where {[xOR].Z_Name_Table}.{[xOR].NEWID_Faktor.DB_Name} = {xPay.Z_Name_Table}.{xPay.NEWID_Faktor.DB_Name}) Where {xPay.NEWID_Faktor.DB_Name} = @{xPay.NEWID_Faktor.DB_Name}
            "
        If Not WS_Data.WS_Data_Data_PR(SQL, xPA) Then
            ' A failure shows the save message captioned POS.
            Public_Main.PM_MsgBox("خطا در ذخیره اطلاعات", Msg_Type.Error, "POS")
            Return False
        End If
        Return True
    End Function

#End Region


#Region "DATA"

    ''' <summary>
    ''' Startup check that reruns itself after each repair step until the service reports 0.
    ''' </summary>
    Public Function Data_Check_First() As Boolean
        ' The database name is fixed here and passed both to the service and to the repair forms.
        Dim Z_DataName As String = "RALVELIN_TaxBox"
        Dim MyVersion As String
        Dim Error_Number As Integer = WS_Data.WS_Check_First(Z_DataName, MyVersion)

        Select Case Error_Number
            ' Codes -3 through -1 open the data-connection form, and answering Yes reruns the
            ' whole check.
            Case -3 To -1
                Dim xFrm As New Form_DataOpen(Z_DataName, MyVersion)
                Dim val_Return As DialogResult = xFrm.ShowDialog()

                If val_Return = DialogResult.Yes Then
                    Return Data_Check_First()
                End If
            ' Code -4 takes the attach path: when a path comes back, the service attaches that
            ' database and the check runs again.
            Case -4
                Dim Path As String = Nothing
                Dim NameDB As String = Nothing
                Dim xFrm As New Form_DataAttach(Z_DataName, Path, NameDB)
                If Not Path = Nothing Then
                    If WS_Data.WS_AttachDatabase(Path, NameDB) Then
                        Return Data_Check_First()
                    End If
                End If
            ' Only 0 returns True; any other code, a declined dialog or a failed attach reaches
            ' End Function and returns the Boolean default, False.
            Case 0
                Return True
        End Select

    End Function


    Public Function Data_Check_Version(ByVal MyVersion As String) As Boolean
        Dim xCls_V As New S_Version
        Dim xPA As New Data_ParametrCollection

        Dim tmp_Version() As String = Split(MyVersion, ".")
        MyVersion = tmp_Version(0) & "." & tmp_Version(1) & "." & Right("00" & tmp_Version(2), 2) & "." & Right("000" & tmp_Version(3), 3)

        xCls_V.Name_Version.Set_Param(xPA, MyVersion)
        Dim DB_Version As String
        ' DB_Version is the largest stored version string by SQL's string ordering.
        DB_Version = WS_Data.WS_Data_Find_Data_PR($"Select Max({xCls_V.Name_Version.DB_Name}) From {xCls_V.Z_Name_Table}", xPA)


        ' نسخه درخواستی برابر با نسخه نصبی
        Select Case MyVersion
            ' Program newer than database: the update runs from DB_Version, and only if it
            ' succeeds is the program's version recorded as a critical entry.
            Case Is > DB_Version
                ' بروزرسانی بانک اطلاعاتی از اطلاعات میانی
                Dim xM As New S_Version
                xM.Name_Version.Value = MyVersion
                xM.ISCritical.Value = True
                xM.Date_Update.Value = Now
                If Public_Update.Public_Update_Master(DB_Version) Then
                    Data_Set(xM, 0)
                End If

            ' Program older than database: what happens next depends on whether any newer stored
            ' version is marked critical.
            Case Is < DB_Version
                ' Counts critical versions above the program's version, using the parameter set
                ' earlier.
                Dim Count_Critical As Integer = WS_Data.WS_Data_Find_Data_PR($"Select Count({xCls_V.Name_Version.DB_Name}) From {xCls_V.Z_Name_Table} Where {xCls_V.Name_Version.DB_Name} > @{xCls_V.Name_Version.DB_Name} AND ISCritical = 1 ", xPA)
                If Count_Critical > 0 Then
                    Public_Main.PM_MsgBox("نسخه نرم افزار شما قدیمی تر از بانک اطلاعاتی است - لطفا آپدیت کنید", Msg_Type.Error)

                    Dim xFrm_Up As New Form_Update("TaxBox", My.Application.Info.Version.ToString(), "1399/07/01")
                    Dim val_Return As DialogResult = xFrm_Up.ShowDialog()
                    ' End terminates the whole application, so a Yes here closes the program.
                    If val_Return = DialogResult.Yes Then
                        End
                    End If

                    Return False
                End If
                ' With no newer critical version the user may carry on anyway, and Yes returns
                ' True.
                If Public_Main.PM_MsgBox("نسخه نرم افزار شما قدیمی تر از بانک اطلاعاتی است" & vbNewLine & "مایل به ادامه هستد؟", Msg_Type.Question) = MsgBoxResult.Yes Then
                    Return True
                End If
                Dim xFrm As New Form_Update("TaxBox", My.Application.Info.Version.ToString(), "1399/07/01")
                Dim val_Return_Mode As DialogResult = xFrm.ShowDialog()
                If val_Return_Mode = DialogResult.Yes Then
                    End
                End If
                Return False
            ' Equal versions need no action and fall through to the final True.
            Case DB_Version

        End Select

        Return True
    End Function

#End Region
    ''' <summary>
    '''  Data_SQL_Fill_Adaptor("Name_PR", DBS, "Execute Report")
    ''' </summary>
    ''' <param name="Form_Name"></param>
    ''' <param name="Rpt_Dataset"></param>
    ''' <param name="QueryString"></param>
    ''' <returns></returns>
    Public Function Data_SQL_Fill_Adaptor(ByVal Form_Name As String, ByRef Rpt_Dataset As DataSet, ByVal QueryString As String, ByVal Z_Caption As String) As Boolean
        ' Fills Rpt_Dataset from QueryString; failures are captioned with Form_Name, while
        ' Z_Caption goes only to the service.
        If Not WS_Data.WS_SQL_Fill_Adaptor(Form_Name, Rpt_Dataset, QueryString, Z_Caption) Then
            Error_Box_Open(Form_Name)
            Return False
        End If
        Return True
    End Function


#Region "BackUP"

    Public Sub WS_BackUp_Data()
        Dim File_Zip As String = Nothing
        Dim db_Name As String = Nothing
        ' Starts from the current database name, which the form receives together with the zip
        ' path.
        db_Name = WS_Data.E_Data.db_Name
        Dim xFrm As New Form_BackUP(File_Zip, db_Name)
        ' The backup runs with the database name and file chosen on the form. Without a chosen
        ' file, nothing is backed up.
        If File_Zip = Nothing Then Exit Sub
        ' The user is told whether the backup succeeded or failed.
        If WS_Data.WS_BackUp_Data(db_Name, File_Zip) Then
            Public_Main.PM_MsgBox("پشتیبانگیری با موفقیت انجام شد", Msg_Type.Information)
        Else
            Public_Main.PM_MsgBox("خطا در پشتیبانگیری", Msg_Type.Error)
        End If
    End Sub
#End Region


End Module
