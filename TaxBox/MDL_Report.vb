' Loads the data for a report and shows it in a modal report form. The first Report_ALL_Form calls
' WE_Reprot_Load, which builds a DataSet from one Report_List table per data source. It then
' passes that DataSet to the second overload, which opens the form. The DataSet is disposed only
' after the dialog has closed.
Imports ERP.Public

Module MDL_Report
    Private Structure Table_SQL_Class
        Dim xType As ERP.Public.EMVC.Table_Type
        Dim xName As String
        Dim xCaption As String
        Dim xSQL As String
        Sub New(ByVal xType As ERP.Public.EMVC.Table_Type, ByVal xName As String, ByVal xCaption As String, ByVal xSQL As String)
            Me.xType = xType
            Me.xName = xName
            Me.xCaption = xCaption
            Me.xSQL = xSQL
        End Sub
    End Structure
    Private Table_SQL As Dictionary(Of Integer, Table_SQL_Class) = New Dictionary(Of Integer, Table_SQL_Class)

    Public Sub Report_ALL_Form(Noe_Table As TaxBox.Z_Models.MVC_Classes.Table_Type, Report_Type As String, Report_Caption As String, Optional Code_Data As Long = 0, Optional Filter_SQL As String = Nothing)
        'Lấy dataset để đổ dữ liệu vào
        Dim Rpt_Dataset As DataSet = WE_Reprot_Load(Noe_Table, Code_Data, Filter_SQL, Nothing, Report_Type, False)
        ' ShowDialog in the overload blocks, so the DataSet is not disposed until the user closes
        ' the report.
        Report_ALL_Form(Rpt_Dataset, Report_Type, Report_Caption)
        Rpt_Dataset.Dispose()
    End Sub
    ''' <summary>
    ''' The data a report prints: the list of the table type, narrowed to one record by Code_Data
    ''' or by Filter_SQL (" AND ..."), as a table named Report_Type. An invoice's detail report
    ''' (W_Faktor_Detail, its lines) has the invoice itself, by the same filter, before them.
    ''' </summary>
    Private Function WE_Reprot_Load(Noe_Table As TaxBox.Z_Models.MVC_Classes.Table_Type, Code_Data As Long, Filter_SQL As String, xPA As ERP.Data.Data_ParametrCollection, Report_Type As String, IS_Multi_Select As Boolean) As DataSet
        Dim DS As New DataSet
        ' The invoice table is read before the Code_Data condition is added to Filter_SQL, so only
        ' the caller's filter applies to it and not the primary-key match.
        If Noe_Table = EMVC.Table_Type.W_Faktor_Detail Then DS.Tables.Add(Report_List(New TaxBox.Z_Models.W_Faktor, Filter_SQL, Nothing, "W_Faktor", False))
        Dim xCls As TaxBox.Z_Models.MVC_Classes = Load_Class(Noe_Table)
        If xPA Is Nothing Then xPA = New ERP.Data.Data_ParametrCollection
        If Code_Data <> 0 Then
            ' With Code_Data = 5, the filter gains " AND <primary key> = <Code_Param>". The value
            ' 5 is bound through xPA and is not written into the SQL.
            Filter_SQL &= " AND " & xCls.Z_Name_PK & " = " & EMVC.Code_Param
            xCls.Add_Code_Param(xPA, Code_Data)
        End If
        DS.Tables.Add(Report_List(xCls, Filter_SQL, xPA, Report_Type, IS_Multi_Select))
        Return DS
    End Function
    Private Function Report_List(xCls As TaxBox.Z_Models.MVC_Classes, Filter_SQL As String, xPA As ERP.Data.Data_ParametrCollection, Name As String, IS_Multi_Select As Boolean) As DataTable
        Dim DT As New DataTable
        Public_Data.Data_List(xCls, DT, Filter_SQL, xPA, Nothing, Nothing, Nothing, IS_Multi_Select)
        ' Tables in one DataSet need distinct names, so Report_Type must not be "W_Faktor" for a
        ' detail report.
        DT.TableName = Name
        Return DT
    End Function
    Public Sub Report_ALL_Form(Rpt_Dataset As DataSet, Report_Type As String, Report_Caption As String)
        ' Report files are looked up in the "Report" folder under the application's directory.
        Dim Rpt As ERP.Tools.Form_Report = New ERP.Tools.Form_Report(Rpt_Dataset, My.Application.Info.DirectoryPath & "\Report\", Report_Caption, True, Report_Type)
        Rpt.ShowDialog()
        Rpt.Dispose()
    End Sub


End Module
