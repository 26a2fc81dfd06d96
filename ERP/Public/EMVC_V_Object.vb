Imports ERP.Data

Namespace [Public]

    Partial Public Class EMVC

        ''' <summary>
        ''' One column of a model: its DB name (or, for a computed column, an SQL expression), caption,
        ''' type, size, required flag, list role, the table a foreign key names, and the value.
        ''' </summary>
        Public Class V_Object

            ''' <summary>
            ''' Column types. Each model file names them its own way; each name maps to one SqlDbType
            ''' (Get_SqlDbType). Names used with more than one meaning map to the type that fits all
            ''' their uses (Number: BigInt keys and TinyInt flags; Dt_Guid: ids and decimals).
            ''' </summary>
            Public Enum DataType
                ' keys and foreign keys (BigInt)
                Bigint = 10
                PRIMARY_KEY = 11
                FOREIGN_KEY = 12
                T_Integer_Normal = 13
                T_Long = 14
                _Counter = 15
                _STR = 16
                Identity = 17
                LargeNum = 18
                Dt_Integer = 19
                Number_FK = 20
                Number = 21
                ' whole numbers (Int)
                Int = 30
                [Integer] = 31
                Amount = 32
                Row_ID_INT = 33
                ' flags
                Bit = 40
                [Boolean] = 41
                T_Boolean = 42
                YesNo = 43
                T_Status = 44
                SHOW_ONLY = 45
                ' text (VarChar)
                TEXT = 50
                Varchar = 51
                T_Varchar = 52
                [String] = 53
                Dt_Varchar = 54
                Dt_Varchar_A_2 = 55
                VARCAHR = 56
                Num_Char = 57
                ' text (NVarChar)
                NVarchar = 60
                ' digits kept as text (VarChar)
                NUMERIC = 70
                T_Integer_Zero = 71
                Number_Normal = 72
                [Int64] = 73
                ' phone numbers (VarChar)
                MOBILE = 80
                TEL = 81
                T_TellNumber = 82
                ' date and time (DateTime)
                [DateTime] = 90
                DATE_SHORTDATE = 91
                T_Date_Time = 92
                [Date] = 93
                DateTime_M = 94
                Date_TimeOfDay = 95
                ' Persian date text (VarChar); the Sarresid views also give their Persian date as
                ' [DateTime], which stays DateTime for the stamps the other models name so
                Date_Shamsi = 100
                Date_PersianDate = 101
                T_Date_Shamsi = 102
                ' money (Money)
                Money = 110
                Dt_Money = 111
                [Long] = 112
                T_Numaric_9_Number = 113
                Price = 114
                Rial = 115
                Currence_Amount = 116
                ' decimals (Decimal)
                [Decimal] = 120
                Dt_Decimal = 121
                Number_Decimal = 122
                Decimal_Plus = 123
                GeneralNumeric = 124
                Type_DoublePoint = 125
                ' floating point (Float)
                Float = 130
                [Double] = 131
                Type_Double = 132
                ' the 25-digit record id of Get_GUID (Decimal)
                GUID = 140
                T_ID = 141
                Dt_Guid = 142
                Binary = 143
                ' pictures (VarBinary)
                Image = 150
            End Enum

            ''' <summary>
            ''' List role of a column: 1-9 shown, 11-19 hidden, 21-29 computed (DB_Name is an SQL
            ''' expression; shown in lists, never written).
            ''' </summary>
            Public Enum List_View_Type
                Show = 1
                Default_Show = 2
                IS_Show = 3
                view_None = 4
                List_Visible = 5
                Normal = 6
                Hide = 11
                Custome_List = 12
                IS_hide = 13
                view_Details = 14
                List_Show = 15
                LookUp_DB = 21
                Code_Table = 22
                Name_Table = 23
                Custom = 24
                view_Calculated = 25
                List_View_Only = 26
                Show_Filtered = 27
            End Enum

            Private ReadOnly _DB_Name As String
            Private _Value As Object

            Public ReadOnly Property Caption As String
            Public ReadOnly Property Data_Type As DataType
            Public ReadOnly Property Length As Integer
            Public ReadOnly Property IS_Required As Boolean
            Public ReadOnly Property View_Type As List_View_Type
            ''' <summary>Table_Type number of the table a foreign key names; 0 for other columns.</summary>
            Public ReadOnly Property FK_Table As Integer
            Public ReadOnly Property FK_Flag As Boolean
            ''' <summary>The model property that holds this column (set by EMVC.Get_V_Objects).</summary>
            Public Property Name As String
            ''' <summary>True once Value was assigned (also with Nothing) or loaded from a row.</summary>
            Public ReadOnly Property IS_Set As Boolean

            Public Sub New(ByVal DB_Name As String, ByVal Caption As String, ByVal Type As DataType, ByVal Length As Integer, ByVal IS_Required As Boolean, ByVal View As List_View_Type)
                _DB_Name = If(DB_Name, "").Trim()
                Me.Caption = Caption
                Data_Type = Type
                Me.Length = Length
                Me.IS_Required = IS_Required
                View_Type = View
            End Sub

            ''' <summary>Foreign-key form: FK_Table is the Table_Type number of the referenced table.</summary>
            Public Sub New(ByVal DB_Name As String, ByVal Caption As String, ByVal IS_Required As Boolean, ByVal FK_Table As Integer, ByVal View As List_View_Type, ByVal FK_Flag As Boolean, ByVal Type As DataType)
                Me.New(DB_Name, Caption, Type, 0, IS_Required, View)
                Me.FK_Table = FK_Table
                Me.FK_Flag = FK_Flag
            End Sub

            ''' <summary>Column name, trimmed; for a computed column the SQL expression.</summary>
            Public ReadOnly Property DB_Name As String
                Get
                    Return _DB_Name
                End Get
            End Property

            ''' <summary>The value; DBNull is kept as Nothing. Setting it marks the column for saving.</summary>
            Public Property Value As Object
                Get
                    Return _Value
                End Get
                Set(value As Object)
                    _Value = Public_Main.PM_Null_Load(value)
                    _IS_Set = True
                End Set
            End Property

            ''' <summary>Forgets the value and the assigned mark.</summary>
            Public Sub Clear()
                _Value = Nothing
                _IS_Set = False
            End Sub

            ''' <summary>The value, or for Nothing: "" for text, 0 for numbers, Nothing for dates and pictures.</summary>
            Public ReadOnly Property Value_NotNull As Object
                Get
                    If _Value IsNot Nothing Then Return _Value
                    Select Case Type
                        Case SqlDbType.VarChar, SqlDbType.NVarChar, SqlDbType.Char, SqlDbType.NChar
                            Return ""
                        Case SqlDbType.DateTime, SqlDbType.VarBinary
                            Return Nothing
                        Case Else
                            Return 0
                    End Select
                End Get
            End Property

            Public ReadOnly Property Type As SqlDbType
                Get
                    Return Get_SqlDbType(Data_Type)
                End Get
            End Property

            Public ReadOnly Property IS_Text As Boolean
                Get
                    Return Type = SqlDbType.VarChar OrElse Type = SqlDbType.NVarChar
                End Get
            End Property

            ''' <summary>DB_Name is an SQL expression: listed, loaded, never written.</summary>
            Public ReadOnly Property IS_Computed As Boolean
                Get
                    Return View_Type > 20 OrElse Not Global.System.Text.RegularExpressions.Regex.IsMatch(_DB_Name, "^\w+$")
                End Get
            End Property

            ''' <summary>Shown in lists (shown and computed roles).</summary>
            Public ReadOnly Property IS_Show As Boolean
                Get
                    Return View_Type < 10 OrElse View_Type > 20
                End Get
            End Property

            Public Shared Function Get_SqlDbType(ByVal Type As DataType) As SqlDbType
                Select Case Type
                    Case DataType.Int, DataType.Integer, DataType.Amount, DataType.Row_ID_INT, DataType.T_Status, DataType.SHOW_ONLY
                        Return SqlDbType.Int
                    Case DataType.Bit, DataType.Boolean, DataType.T_Boolean
                        Return SqlDbType.Bit
                    Case DataType.YesNo
                        Return SqlDbType.TinyInt
                    Case DataType.NVarchar
                        Return SqlDbType.NVarChar
                    Case DataType.TEXT To DataType.Num_Char, DataType.NUMERIC To DataType.T_TellNumber, DataType.Date_Shamsi To DataType.T_Date_Shamsi
                        Return SqlDbType.VarChar
                    Case DataType.DateTime To DataType.Date_TimeOfDay
                        Return SqlDbType.DateTime
                    Case DataType.Money To DataType.Currence_Amount
                        Return SqlDbType.Money
                    Case DataType.Float To DataType.Type_Double
                        Return SqlDbType.Float
                    Case DataType.Image
                        Return SqlDbType.VarBinary
                    Case DataType.Decimal To DataType.Type_DoublePoint, DataType.GUID To DataType.Binary
                        Return SqlDbType.Decimal
                    Case DataType.Bigint To DataType.Number
                        Return SqlDbType.BigInt
                    Case Else
                        ' a number typed into a text box that names no member (CType(2, DataType))
                        Return SqlDbType.Decimal
                End Select
            End Function

            ''' <summary>Adds the parameter "@" + DB_Name with this column's type.</summary>
            Public Sub Set_Param(ByVal xPA As Data_ParametrCollection, ByVal Value As Object, Optional ByVal IS_Output As Boolean = False)
                xPA.Add("@" & DB_Name, Type, Value, IS_Output)
            End Sub

            ''' <summary>Prefix + DB_Name + Op + "@" + DB_Name, e.g. " AND User_Name = @User_Name".</summary>
            Public Function DB_Name_Param(ByVal Prefix As String, ByVal Op As String) As String
                Return Prefix & DB_Name & Op & "@" & DB_Name
            End Function

            ''' <summary>" AND [TableDot]DB_Name = value" (text quoted).</summary>
            Public Function Set_RPT_Param(ByVal Value As Object, Optional ByVal TableDot As String = Nothing) As String
                Return String.Format(" AND {0}{1} = {2}", TableDot, DB_Name, SQL_Literal(Value))
            End Function

            ''' <summary>" AND [TableDot]DB_Name in (List)"; List is a code list or a sub-select, put in as it is.</summary>
            Public Function Set_RPT_Param_In(ByVal List As String, Optional ByVal TableDot As String = Nothing) As String
                Return String.Format(" AND {0}{1} in ({2})", TableDot, DB_Name, List)
            End Function

            ''' <summary>" AND [TableDot]DB_Name LIKE N'%value%'".</summary>
            Public Function Set_RPT_Param_Like(ByVal Value As String, Optional ByVal TableDot As String = Nothing) As String
                Return String.Format(" AND {0}{1} LIKE N'%{2}%'", TableDot, DB_Name, If(Value, "").Replace("'", "''"))
            End Function

            ''' <summary>Prefix + "[TableDot]DB_Name Between V1 And V2" (text and dates quoted).</summary>
            Public Function Set_RPT_Between(ByVal Value1 As Object, ByVal Value2 As Object, Optional ByVal Prefix As String = " AND ", Optional ByVal TableDot As String = Nothing) As String
                Dim Column As String = If(IS_Computed, "(" & DB_Name & ")", TableDot & DB_Name)
                Return String.Format("{0}{1} Between {2} And {3}", Prefix, Column, SQL_Literal(Value1), SQL_Literal(Value2))
            End Function

            Private Function SQL_Literal(ByVal Value As Object) As String
                If IS_Text Then Return "N'" & CStr(If(Value, "")).Replace("'", "''") & "'"
                If Type = SqlDbType.DateTime Then Return "'" & CDate(Value).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "'"
                If TypeOf Value Is Boolean Then Return If(CBool(Value), "1", "0")
                Return Val(Value).ToString(Globalization.CultureInfo.InvariantCulture)
            End Function

        End Class

    End Class

End Namespace
