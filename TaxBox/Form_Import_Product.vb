' Imports product rows from a spreadsheet into the temporary TMP_Product table, shows them in the
' MSH grid, and saves them with a statement built by the P_Product object. The import button
' renames the first six columns, writes the table, then calls SMA to reload the grid. Saving reads
' the same TMP_Product table.
Imports System.ComponentModel
Imports ERP.Data
Imports ERP.Public
Imports ERP.Tools
Imports ERP.Tools.Public_Error
Imports TaxBox.Z_Models

Public Class Form_Import_Product
    Private xCls_Object As New P_Product
    Public Sub New()
        InitializeComponent()
        Me.Text = xCls_Object.Z_Caption
    End Sub

    Private Sub Form_Import_Product_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Result holds the outcome of running the generated statement with an empty parameter
    ''' collection, and the success message shows only when it is True.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim Pr As New Data_ParametrCollection
        Result = Data_Data_PR(xCls_Object.SQL_From_Excel("TMP_Product"), Pr, Nothing)
        If Result = True Then PM_MsgBox("ذخیره با موفقیت انجام شد", Msg_Type.Information, "", MSG_Button_Type.OK)
    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save

        S_Data_Public(IS_Close)

    End Sub

    Private Sub SMA()

        Dim DT As New DataTable

        ' The grid is filled only when the query succeeds; otherwise it keeps its earlier
        ' contents.
        If Data_Data_PR("SMA_Mojodi", DT, xCls_Object.SQL_Form_Excell_Select("TMP_Product"), Nothing, Nothing) = True Then
            MSH.Z_L_Data(DT, True, "", "", "")
            MSH.Z_Format_Auto()
            MSH.Z_Resize_Auto(2)
        End If
    End Sub


    Private Sub CMD_Import_Excel_Click(sender As Object, e As EventArgs) Handles CMD_Import_Excel_C.Click
        Using DT As DataTable = Public_Import.Import_File()
            If DT IsNot Nothing Then
                ' Columns are renamed by position, so the file needs at least six columns in this
                ' order; a file with fewer would throw here.
                DT.Columns(0).ColumnName = "Code_P"
                DT.Columns(1).ColumnName = "Name_P"
                DT.Columns(2).ColumnName = "Price_P"
                DT.Columns(3).ColumnName = "Categury_P"
                DT.Columns(4).ColumnName = "Sku_P"
                DT.Columns(5).ColumnName = "MeasurementUnits_P"


                ' If the write fails, SMA is skipped and the grid is not reloaded.
                If Data_Table_To_SQL("Import_Excel_Create", "TMP_Product", DT, Nothing) = False Then Exit Sub
                SMA()
            End If
        End Using
    End Sub
End Class
