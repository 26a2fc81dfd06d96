Imports System.Reflection
Imports ERP.Data

Namespace [Public]

    ''' <summary>
    ''' Base of every model: a table (Z_* names, IS_* flags) whose columns are the model's V_Object
    ''' properties, in declaration order. It builds the SQL that the data layer runs:
    '''
    '''   SQL_Get(Code_Data, xPA, Optional_SQL)   one row: SELECT TOP 1 all columns (computed ones
    '''                                           named by their property) by PK or by a " Where ..."
    '''   SQL_Select_All()                        all rows, same columns (a DataTable keyed by DB_Name)
    '''   Load_Row(row)                           reads such a row back into the V_Objects
    '''   SQL_List(Optional_SQL, SQL_Order, SQL_Top, Optional_Objects, IS_Multi_Select)
    '''                                           the grid: PK first, then the shown columns in
    '''                                           declaration order, each "AS [Caption]"; WHERE PK > 0
    '''   SQL_Save(Code_Data, xPA)                INSERT (Code_Data = 0) or UPDATE of the assigned,
    '''                                           stored columns; its last SELECT returns the key
    '''   SQL_Delete(Code_Data, xPA, Optional_SQL)
    '''
    ''' The functions that take xPA add their parameters to it (creating it when Nothing); the key is
    ''' bound as Code_Param. Table_TMP in any of the text is already replaced by Z_Name_Table.
    ''' </summary>
    Partial Public Class EMVC

        ''' <summary>
        ''' Every table and list of the program. Names of one table share its number (the number the
        ''' foreign keys of V_Object pass); access codes are a level digit and this 3-digit number.
        ''' </summary>
        Public Enum Table_Type
            S_User_Setting = 100
            MT_S_User = 100
            Users = 100
            ND_User = 100
            S_Store = 101
            MT_S_Store = 101
            [Public] = 101
            A_Store = 101
            A_Inventory_Store = 101
            Z_Store = 101
            ND_Store = 101
            CO_Store = 101
            Code = 101
            TAB_Unit = 101
            S_Picture = 102
            S_Country = 103
            MT_S_Country = 103
            P_Country = 103
            S_City = 104
            MT_S_City = 104
            S_Cashier = 105
            MT_S_Cashier = 105
            S_Customer = 106
            MT_S_Customer = 106
            S_User_Log = 107
            S_Setting_Shop = 108
            S_Version = 109
            S_Bank = 114
            MT_S_Bank = 114
            P_Product = 130
            MT_P_Product = 130
            Table_Product = 130
            Products = 130
            _P_PRDCT = 130
            P_TaxCategory = 133
            MT_P_TaxCategory = 133
            TaxCategory = 133
            P_MeasurementUnits = 134
            MT_P_Units = 134
            Table_MeasurementUnits = 134
            P_Category = 135
            MT_P_Category = 135
            Classification = 135
            W_Provider = 150
            MT_W_Provider = 150
            Providers = 150
            W_Input = 155
            MT_W_Input = 155
            W_Input_Items = 156
            W_Faktor = 161
            MT_S_Faktor = 161
            Z_W_Faktor = 161
            ' after W_Faktor: both use frm_W_Faktor, and the access lookup takes the first
            W_Faktor_Items = 162
            Table_and_View = 162
            W_Faktor_Detail = 162
            W_Return = 165
            WAREHOUSE_Order = 165
            W_Return_Items = 166
            W_Revoke = 170
            MT_Revoke = 170
            Worder = 170
            S_POS = 205
            MT_S_POS = 205
            S_POS_Log = 206
            SH_Order = 207
            _SH_ORDR = 207
            SH_Order_Items = 208
            _SH_ORDRITM = 208
            SH_Payment_Pos = 209
            SH_Checkout = 210
            SH_Balance = 211
            SH_DepositBank = 212
            SH_Order_Return = 213
            SH_Order_Change = 214
            SH_Stock_Taking = 215
            SH_Stock_Taking_Item = 216
            V_IN_Out = 300
            V_Sarrsid_Faktor = 310
            V_Sarrsid_TiN = 310
            Sarresid_Faktor = 310
            V_Sarrsid_Khadamat = 311
            V_Sarrsid_Digital = 311
            Sarresid_Khadamat = 311
            V_Sarresid_Sarfasl = 312
            V_Sarrsid_Excel = 312
            Sarresid_Sarfasl = 312
            V_Sarrsid_FaktorItems = 313
            V_Sarrsid_TiN_Detail = 313
            V_Sarrsid_KhadamatItems = 314
            V_Sarrsid_Digital_Detail = 314
            ' reports that no model stands for
            _SMA_SHOBE = 901
            _SMA_SUM = 902
        End Enum

        ''' <summary>Groups of the user-rights tree; one digit, so no code equals a Table_Type.</summary>
        Public Enum Category
            Setting = 1
            CRM = 2
            TaxBox = 3
            Tax_Box = 4
            Tax = 5
            Di_Accounting = 6
            Financial = 7
        End Enum

        ''' <summary>Send_Status of an invoice (W_Faktor.Send_StatusView lists all codes).</summary>
        Public Enum Status_Type
            Ebtal = 5
        End Enum

        ''' <summary>Token for the outer table in computed columns; the SQL builders put Z_Name_Table in its place.</summary>
        Public Const Table_TMP_Token As String = "Table_TMP"
        ''' <summary>Name of the key parameter that SQL_Get, SQL_Save and SQL_Delete bind.</summary>
        Public Const Code_Param As String = "@Z_Code_Data"

        Public Property Z_Type As Table_Type
        Public Property Z_Caption As String
        Public Property Z_Name_Table As String
        Public Property Z_Name_TMP As String
        Public Property Z_Name_PK As String
        ''' <summary>A column name or an SQL expression.</summary>
        Public Property Z_Name_Caption As String
        Public Property Z_Name_Form As String
        Public Property Z_Name_Table_Dot As String = Table_TMP_Token & "."
        ''' <summary>An extra " AND ..." filter that SQL_List adds.</summary>
        Public Property Z_SQL_Option As String
        Public Property Z_Category As Category
        Public Property IS_Identity As Boolean = True
        Public Property IS_Editable As Boolean = True
        Public Property IS_Print As Boolean = True
        Public Property IS_SMS As Boolean
        Public Property IS_VOIP As Boolean
        Public Property IS_EMail As Boolean

        Public ReadOnly Property Table_TMP As String
            Get
                Return Table_TMP_Token
            End Get
        End Property

        Public Sub New()
        End Sub

        ''' <summary>Caption of a Category code for the rights tree.</summary>
        Public Function Get_Category(ByVal Code As Integer) As String
            Select Case CType(Code, Category)
                Case Category.Setting : Return "تنظیمات"
                Case Category.CRM : Return "مشتریان"
                Case Category.TaxBox : Return "کالا و انبار"
                Case Category.Tax_Box : Return "گزارشها"
                Case Category.Tax : Return "صورتحسابهای مالیاتی"
                Case Category.Di_Accounting : Return "حسابداری"
                Case Category.Financial : Return "مالی"
            End Select
            Return Nothing
        End Function

#Region "Columns"

        ''' <summary>The model's V_Object properties in declaration order, each with its Name set.</summary>
        Public Function Get_V_Objects() As List(Of V_Object)
            Dim Found As New List(Of Tuple(Of Integer, Integer, V_Object))
            For Each P As PropertyInfo In Me.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                If P.PropertyType IsNot GetType(V_Object) OrElse P.GetIndexParameters().Length > 0 Then Continue For
                Dim V As V_Object = CType(P.GetValue(Me, Nothing), V_Object)
                If V Is Nothing Then Continue For
                V.Name = P.Name
                Dim Depth As Integer = 0
                Dim T As Type = P.DeclaringType
                While T.BaseType IsNot Nothing : Depth += 1 : T = T.BaseType : End While
                Found.Add(Tuple.Create(Depth, P.MetadataToken, V))
            Next
            Return Found.OrderBy(Function(F) F.Item1).ThenBy(Function(F) F.Item2).Select(Function(F) F.Item3).ToList()
        End Function

        ''' <summary>The V_Object of the primary key, or Nothing.</summary>
        Public Function Get_PK() As V_Object
            Return Get_V_Objects().Find(Function(V) String.Equals(V.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase))
        End Function

        Private Function Fix_SQL(ByVal SQL As String) As String
            Return SQL.Replace(Table_TMP_Token, Z_Name_Table)
        End Function

        Private Shared Function Alias_Name(ByVal Name As String) As String
            Return "[" & If(Name, "").Replace("]", "]]") & "]"
        End Function

        ''' <summary>A stored column by its name; a computed one as "(expression) AS [property]".</summary>
        Private Shared Function Select_Column(ByVal V As V_Object) As String
            If V.IS_Computed Then Return "(" & V.DB_Name & ") AS " & Alias_Name(V.Name)
            Return V.DB_Name
        End Function

        ''' <summary>Adds the key parameter (Code_Param) with the key column's type.</summary>
        Public Sub Add_Code_Param(ByRef xPA As Data_ParametrCollection, ByVal Code_Data As Double)
            If xPA Is Nothing Then xPA = New Data_ParametrCollection
            Dim PK As V_Object = Get_PK()
            xPA.Add(Code_Param, If(PK Is Nothing, SqlDbType.BigInt, PK.Type), Code_Data)
        End Sub

        ''' <summary>Forgets every column's value.</summary>
        Public Sub Clear_Values()
            For Each V As V_Object In Get_V_Objects()
                V.Clear()
            Next
        End Sub

        ''' <summary>
        ''' Reads a row of SQL_Get or SQL_Select_All into the V_Objects (DBNull as Nothing); Nothing
        ''' (no row) clears them.
        ''' </summary>
        Public Sub Load_Row(ByVal Row As DataRow)
            For Each V As V_Object In Get_V_Objects()
                Dim Col As String = If(V.IS_Computed, V.Name, V.DB_Name)
                If Row Is Nothing Then
                    V.Clear()
                ElseIf Row.Table.Columns.Contains(Col) Then
                    V.Value = Row(Col)
                End If
            Next
        End Sub

#End Region

#Region "SQL"

        ''' <summary>SELECT of every column (computed ones too) from Z_Name_Table, no WHERE.</summary>
        Public Function SQL_Select_All() As String
            Return Fix_SQL("SELECT " & String.Join(", ", Get_V_Objects().Select(AddressOf Select_Column)) & " FROM " & Z_Name_Table)
        End Function

        ''' <summary>
        ''' One row: by Optional_SQL (a " Where ..." clause) and/or by key (Code_Data &lt;&gt; 0,
        ''' bound as Code_Param); with neither, the table's first row.
        ''' </summary>
        Public Function SQL_Get(ByVal Code_Data As Double, ByRef xPA As Data_ParametrCollection, Optional ByVal Optional_SQL As String = Nothing) As String
            Dim SQL As String = "SELECT TOP 1 " & SQL_Select_All().Substring(7)
            Dim Key As String = Z_Name_PK & " = " & Code_Param
            If Not String.IsNullOrWhiteSpace(Optional_SQL) Then
                SQL &= " " & Optional_SQL.Trim()
                If Code_Data <> 0 Then SQL &= " AND " & Key
            ElseIf Code_Data <> 0 Then
                SQL &= " WHERE " & Key
            End If
            If Code_Data <> 0 Then Add_Code_Param(xPA, Code_Data)
            Return Fix_SQL(SQL)
        End Function

        ''' <summary>
        ''' The grid's SELECT. Columns: [a leading BIT column when IS_Multi_Select], the key, then in
        ''' declaration order every shown or computed column and every hidden one whose upper-cased
        ''' DB_Name is in Optional_Objects, each "AS [Caption]". SQL_Top goes after SELECT; WHERE is
        ''' "PK > 0" + Z_SQL_Option + Optional_SQL (both " AND ..."); SQL_Order is appended.
        ''' </summary>
        Public Function SQL_List(Optional ByVal Optional_SQL As String = Nothing, Optional ByVal SQL_Order As String = Nothing, Optional ByVal SQL_Top As String = Nothing,
                                 Optional ByVal Optional_Objects As List(Of String) = Nothing, Optional ByVal IS_Multi_Select As Boolean = False) As String
            Dim Cols As New List(Of String)
            If IS_Multi_Select Then Cols.Add("CAST(0 AS BIT) AS [...]")
            Dim All As List(Of V_Object) = Get_V_Objects()
            Dim PK As V_Object = All.Find(Function(V) String.Equals(V.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase))
            Cols.Add(Z_Name_PK & " AS " & Alias_Name(If(PK Is Nothing, Z_Name_PK, PK.Caption)))
            For Each V As V_Object In All
                If V Is PK Then Continue For
                If V.IS_Show OrElse (Optional_Objects IsNot Nothing AndAlso Optional_Objects.Contains(V.DB_Name.ToUpper())) Then
                    Cols.Add(If(V.IS_Computed, "(" & V.DB_Name & ")", V.DB_Name) & " AS " & Alias_Name(V.Caption))
                End If
            Next
            Dim SQL As String = "SELECT " & If(String.IsNullOrWhiteSpace(SQL_Top), "", SQL_Top.Trim() & " ") & String.Join(", ", Cols) &
                " FROM " & Z_Name_Table & " WHERE " & Z_Name_PK & " > 0" & Z_SQL_Option & Optional_SQL & SQL_Order
            Return Fix_SQL(SQL)
        End Function

        ''' <summary>
        ''' INSERT (Code_Data = 0) or UPDATE ... WHERE PK = Code_Param of the stored columns whose value
        ''' was assigned (Nothing written as NULL); an identity key is never written. The batch ends
        ''' with a SELECT of the row's key: SCOPE_IDENTITY() for an identity insert, the key's
        ''' parameter otherwise. Nothing when no column is to be written.
        ''' </summary>
        Public Function SQL_Save(ByVal Code_Data As Double, ByRef xPA As Data_ParametrCollection) As String
            If xPA Is Nothing Then xPA = New Data_ParametrCollection
            Dim Cols As New List(Of V_Object)
            For Each V As V_Object In Get_V_Objects()
                If V.IS_Computed OrElse Not V.IS_Set Then Continue For
                If IS_Identity AndAlso String.Equals(V.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase) Then Continue For
                If Cols.Exists(Function(C) String.Equals(C.DB_Name, V.DB_Name, StringComparison.OrdinalIgnoreCase)) Then Continue For
                Cols.Add(V)
                ' A required (NOT NULL) column left Nothing is saved as its empty value (0 or "").
                V.Set_Param(xPA, If(V.Value Is Nothing AndAlso V.IS_Required, V.Value_NotNull, V.Value))
            Next
            If Cols.Count = 0 Then Return Nothing
            Dim PK_Cols = Cols.Where(Function(C) String.Equals(C.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase))
            If Code_Data = 0 Then
                Dim SQL As String = "INSERT INTO " & Z_Name_Table & " (" & String.Join(", ", Cols.Select(Function(C) C.DB_Name)) &
                    ") VALUES (" & String.Join(", ", Cols.Select(Function(C) "@" & C.DB_Name)) & ");"
                If IS_Identity Then Return SQL & " SELECT SCOPE_IDENTITY()"
                Return SQL & " SELECT " & If(PK_Cols.Any(), "@" & PK_Cols.First().DB_Name, "0")
            End If
            Add_Code_Param(xPA, Code_Data)
            Return "UPDATE " & Z_Name_Table & " SET " & String.Join(", ", Cols.Select(Function(C) C.DB_Name & " = @" & C.DB_Name)) &
                " WHERE " & Z_Name_PK & " = " & Code_Param & "; SELECT " & If(PK_Cols.Any(), "@" & PK_Cols.First().DB_Name, Code_Param)
        End Function

        ''' <summary>DELETE FROM Z_Name_Table WHERE PK = Code_Param + Optional_SQL.</summary>
        Public Function SQL_Delete(ByVal Code_Data As Double, ByRef xPA As Data_ParametrCollection, Optional ByVal Optional_SQL As String = Nothing) As String
            Add_Code_Param(xPA, Code_Data)
            Return Fix_SQL("DELETE FROM " & Z_Name_Table & " WHERE " & Z_Name_PK & " = " & Code_Param & Optional_SQL)
        End Function

#End Region

#Region "Search"

        ''' <summary>
        ''' Fills the grid's "search in" combo with the captions of the searchable list columns.
        ''' Mode 0 leaves a combo already filled as it is; mode 1 fills it again. A chosen caption
        ''' stays chosen; otherwise the caption column is.
        ''' </summary>
        Public Sub Fill_Find(ByVal Cmb As Object, Optional ByVal Mode As Integer = 0)
            If Mode = 0 AndAlso Cmb.Items.Count > 0 Then Exit Sub
            Dim Chosen As String = Cmb.Text
            Cmb.Items.Clear()
            Dim Default_Caption As String = Nothing
            For Each V As V_Object In Get_V_Objects().Where(AddressOf IS_Findable)
                Cmb.Items.Add(V.Caption)
                If V.DB_Name = Z_Name_Caption Then Default_Caption = V.Caption
            Next
            If Cmb.Items.Count = 0 Then Exit Sub
            If Not String.IsNullOrEmpty(Chosen) AndAlso Cmb.Items.Contains(Chosen) Then
                Cmb.Text = Chosen
            ElseIf Default_Caption IsNot Nothing Then
                Cmb.Text = Default_Caption
            Else
                Cmb.SelectedIndex = 0
            End If
        End Sub

        Private Function IS_Findable(ByVal V As V_Object) As Boolean
            Return (V.IS_Show OrElse V.DB_Name = Z_Name_PK) AndAlso V.Type <> SqlDbType.DateTime AndAlso V.Type <> SqlDbType.VarBinary
        End Function

        ''' <summary>
        ''' " AND column LIKE @STID" for a text column, " AND column = @STID" for others; the column
        ''' is the one captioned Field_Caption (else the caption column). Column_Type gets its SqlDbType.
        ''' </summary>
        Public Function Find_SQL(ByVal Field_Caption As String, ByRef Column_Type As SqlDbType) As String
            Dim V As V_Object = Get_V_Objects().Where(AddressOf IS_Findable).FirstOrDefault(Function(X) X.Caption = Field_Caption)
            Dim Column As String
            If V Is Nothing Then
                Column = "(" & Z_Name_Caption & ")"
                Column_Type = SqlDbType.NVarChar
            Else
                Column = If(V.IS_Computed, "(" & V.DB_Name & ")", V.DB_Name)
                Column_Type = V.Type
            End If
            If Column_Type = SqlDbType.VarChar OrElse Column_Type = SqlDbType.NVarChar Then Return " AND " & Column & " LIKE @STID"
            Return " AND " & Column & " = @STID"
        End Function

#End Region

#Region "Developer helpers (Public_SMA.MVC_Load_SQL)"

        Private Function DDL_Type(ByVal V As V_Object) As String
            Select Case V.Type
                Case SqlDbType.VarChar, SqlDbType.NVarChar
                    Dim N As String = If(V.Length <= 0, "50", If(V.Length > 8000, "MAX", CStr(V.Length)))
                    Return If(V.Type = SqlDbType.NVarChar, "NVARCHAR(", "VARCHAR(") & If(V.Type = SqlDbType.NVarChar AndAlso V.Length > 4000, "MAX", N) & ")"
                Case SqlDbType.Decimal
                    If V.Data_Type >= V_Object.DataType.GUID Then Return "DECIMAL(25, 0)"
                    Return "DECIMAL(18, 4)"
                Case SqlDbType.VarBinary
                    Return "VARBINARY(MAX)"
                Case Else
                    Return V.Type.ToString().ToUpper()
            End Select
        End Function

        ''' <summary>CREATE TABLE for the stored columns (required ones NOT NULL, identity key).</summary>
        Public Function Create_Table() As String
            Dim Lines As New List(Of String)
            For Each V As V_Object In Get_V_Objects().Where(Function(X) Not X.IS_Computed)
                Dim IS_PK As Boolean = String.Equals(V.DB_Name, Z_Name_PK, StringComparison.OrdinalIgnoreCase)
                Lines.Add("    " & V.DB_Name & " " & DDL_Type(V) & If(IS_PK AndAlso IS_Identity, " IDENTITY(1,1)", "") & If(V.IS_Required OrElse IS_PK, " NOT NULL", " NULL"))
            Next
            Lines.Add("    CONSTRAINT PK_" & Z_Name_Table & " PRIMARY KEY (" & Z_Name_PK & ")")
            Return "CREATE TABLE " & Z_Name_Table & " (" & vbCrLf & String.Join("," & vbCrLf, Lines) & vbCrLf & ")"
        End Function

        ''' <summary>The lines a form's S_Data writes: ".Column.Value = Column.Value".</summary>
        Public Function Create_Save_Params() As String
            Return String.Join(vbCrLf, Get_V_Objects().Where(Function(X) Not X.IS_Computed).Select(Function(X) "." & X.Name & ".Value = " & X.Name & ".Value"))
        End Function

        ''' <summary>The same columns as parameters: "xCls_Object.Column.Set_Param(xPA, Column.Value, False)".</summary>
        Public Function Create_Save_Params_ERP() As String
            Return String.Join(vbCrLf, Get_V_Objects().Where(Function(X) Not X.IS_Computed).Select(Function(X) "xCls_Object." & X.Name & ".Set_Param(xPA, " & X.Name & ".Value, False)"))
        End Function

        ''' <summary>The lines a form's L_Data reads: "Column.Value = xCls_Object.Column.Value_NotNull()".</summary>
        Public Function Create_Load_Params() As String
            Return String.Join(vbCrLf, Get_V_Objects().Where(Function(X) Not X.IS_Computed).Select(Function(X) X.Name & ".Value = xCls_Object." & X.Name & ".Value_NotNull()"))
        End Function

#End Region

    End Class

End Namespace
