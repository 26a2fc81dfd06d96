' Connects the shared list screens to the data layer. SMA_Show opens a picker for a table type and
' returns the chosen code. SMA_Classes turns a grid's search box and sort settings into a
' parameterized query and loads the result into that grid. A side route copies a table's generated
' SQL scripts to the clipboard, and Load_Dashboard opens the dashboard viewer either over a given
' DataSet or over the database named in WS_Data.E_Data.
Imports System
Imports System.Drawing.Printing
Imports System.CodeDom.Compiler
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports ERP.Tools
Imports ERP.Public
Imports ERP.Data
Imports TaxBox.Z_Models.MVC_Classes
Imports TaxBox.Z_Models
Imports TaxBox.Public_Data

Friend Module Public_SMA

    ''' <summary>
    ''' Value is handed to the Form_List constructor and read back after the form is disposed, so
    ''' the result is whatever the constructor leaves in it, or 0 if nothing set it.
    ''' </summary>
    Public Function SMA_Show(xTable_Type As Table_Type,
                             Optional Z_SQL_Option As String = Nothing,
                             Optional ByVal IS_View_Only As Boolean = False,
                             Optional IS_Multi_Select As Boolean = False,
                             Optional ByRef Code_Data_List As List(Of Long) = Nothing,
                             Optional ByRef Data_Name_List As List(Of String) = Nothing) As Double

        Dim Value As Double
        Dim Form_LST As New Form_List(xTable_Type, True, Value, Z_SQL_Option, , IS_View_Only, IS_Multi_Select, Code_Data_List, Data_Name_List)
        Form_LST.Dispose()
        Return Value

    End Function

    Public Sub SMA_Classes(ByRef MSH As ERP.Tools.UC_Grid, xCls_Object As EMVC, Optional ByVal Z_SQL_Option As String = Nothing,
                  Optional ByVal xPA As Data_ParametrCollection = Nothing, Optional ByVal IS_Multi_Select As Boolean = False, Optional Optional_Objects As List(Of String) = Nothing)

        ' Option "2" also copies the table's generated SQL to the clipboard before listing.
        If Z_SQL_Option = "2" Then
            MVC_Load_SQL(xCls_Object.Z_Type)
        End If

        ' Z_Type keeps its default until Find_SQL sets it, so with no search text the parameter
        ' type stays at the default.
        Dim Z_Type As SqlDbType
        If MSH.txt_Find.Text.Length > 0 Then xCls_Object.Fill_Find(MSH.CMB_Find) _
            Else xCls_Object.Fill_Find(MSH.CMB_Find, 1)
        Dim xSQL_COMM As String = Nothing
        If MSH.Z_Find_Text = "" Then xSQL_COMM = "" Else xSQL_COMM = xCls_Object.Find_SQL(MSH.CMB_Find.Text, Z_Type)
        Dim Find_Param As String
        Select Case Z_Type
            Case SqlDbType.VarChar, SqlDbType.NVarChar
                ' Text columns match anywhere in the value, so "ab" becomes "%ab%".
                Find_Param = "%" & MSH.Z_Find_Text & "%"
            Case Else
                ' Numeric columns go through Val, so "12x" searches for 12 and non-numeric text
                ' searches for 0.
                Find_Param = Val(MSH.Z_Find_Text)
        End Select

        If xPA Is Nothing Then xPA = New Data_ParametrCollection
        ' @STID is added even when no filter uses it.
        xPA.Add("@STID", Z_Type, Find_Param)

        Dim Sort_SQL As String = " Order By " & xCls_Object.Z_Name_PK & MSH.Z_ASC_String

        Dim MyTable As New DataTable
        ' The grid is refreshed only when Data_List succeeds; otherwise it keeps its old rows.
        If Data_List(xCls_Object, MyTable, Z_SQL_Option & xSQL_COMM, xPA, Sort_SQL, MSH.Top_Count_String, Optional_Objects, IS_Multi_Select) Then
            MSH.Z_L_Data(MyTable)
        End If

        If IS_Multi_Select Then
            ' In multi-select mode the first column becomes an editable checkbox that selects
            ' rows.
            MSH.Columns(0).ColumnType = ColumnType.CheckBox
            MSH.set_ReadOnly(0, False)
            MSH.Columns(0).ActAsSelector = True
        End If

    End Sub

    Public Sub MVC_Load_SQL(ByVal xTable_Type As Table_Type)
        Dim xClass As MVC_Classes = MVC_MDLS.Load_Class(xTable_Type)
        Clipboard.SetText(xClass.Create_Table() & vbCrLf & xClass.Create_Save_Params & vbCrLf &
                          xClass.Create_Save_Params_ERP & vbCrLf & xClass.Create_Load_Params)
    End Sub

    Public Sub Load_Dashboard(ByVal Meform As Form,Optional ByVal myDataTable As DataSet = Nothing)

        If Not myDataTable Is Nothing
            Dim xForm_D_Viewer As New ERP.Tools.frm_D_Viewer(myDataTable)
            xForm_D_Viewer.Show(Meform)
        Else
            Dim xServer As New ERP.Tools.Public_MDLS.SQL_Conn
            xServer.db_Server = Public_Data.WS_Data.E_Data.db_ServerName
            xServer.db_Database = Public_Data.WS_Data.E_Data.db_Name
            xServer.db_Username = Public_Data.WS_Data.E_Data.db_UserName
            xServer.db_Pass = Public_Data.WS_Data.E_Data.db_Password
            ' Without a DataSet, the viewer is given the Dashboard folder beside the executable
            ' and a connection built from the configured server, database and login.
            Dim xForm_D_Viewer As New ERP.Tools.frm_D_Viewer(My.Application.Info.DirectoryPath & "\Dashboard\", xServer)
            xForm_D_Viewer.Show(Meform)
        End If
        
    End Sub

End Module
