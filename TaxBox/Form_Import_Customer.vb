' Loads customer rows from a spreadsheet into the TMP_Customer staging table, shows them in the
' grid, and runs a customer-model statement over that table when saving. The import button names
' the columns by position and stages them, then SMA reloads the grid from the staged rows. Saving
' goes through the base form, whose Z_S_Data event S_Data handles.
Imports ERP.Data
Imports ERP.Tools

Public Class Form_Import_Customer
    Private xCls_Object As New Z_Models.S_Customer

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.Text = xCls_Object.Z_Caption
    End Sub

    Private Sub Form_Import_Customer_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles MyBase.Z_S_Data
        Dim I_Data_PC As New Data_ParametrCollection

        ' Runs the statement the customer model builds from TMP_Customer, with no parameters;
        ' Result reports success back to the caller.
        Result = Data_Data_PR(xCls_Object.SQL_From_Excel("TMP_Customer"), I_Data_PC, 0)
        If Result Then
            PM_MsgBox("ذخیره با موفقیت انجام شد")
        End If
    End Sub

    Private Sub Form_Z_Save(IS_Close As Boolean) Handles MyBase.Z_Save
        S_Data_Public(IS_Close)
    End Sub

    ''' <summary>
    ''' Reads TMP_Customer back through the model's select statement so the grid shows what was
    ''' staged.
    ''' </summary>
    Private Sub SMA()
        Dim DT As New DataTable
        If Data_Data_PR("Import_Customer",
                        DT,
                        xCls_Object.SQL_Form_Excell_Select("TMP_Customer"),
                        Nothing,
                        Nothing) = True Then
            MSH.Z_L_Data(DT, True, "", "", "")
            MSH.Z_Format_Auto()
            MSH.Z_Resize_Auto(2)
        End If
    End Sub

    Private Sub CMD_Import_Excel_Click(sender As Object, e As EventArgs) Handles CMD_Import_Excel_C.Click
        'Code_Customer,CustomerName,CustomerType,Mobile,Code_S_City,ADD_Customer,PostalCode,NationalCode,Code_Store
        Using DT As DataTable = Import_File()
            If DT IsNot Nothing Then
                ' Columns are matched by position, not by header text, so the file must list at
                ' least eight columns in this order.
                DT.Columns(0).ColumnName = "Code_Customer"
                DT.Columns(1).ColumnName = "CustomerName"
                DT.Columns(2).ColumnName = "CustomerType"
                DT.Columns(3).ColumnName = "Mobile"
                DT.Columns(4).ColumnName = "Code_S_City"
                DT.Columns(5).ColumnName = "ADD_Customer"
                DT.Columns(6).ColumnName = "PostalCode"
                DT.Columns(7).ColumnName = "NationalCode"

                ' A ninth column is taken as Code_Store; without one, an empty Long column is
                ' added so the staged rows carry the same field.
                If DT.Columns.Count > 8 Then
                    DT.Columns(8).ColumnName = "Code_Store"
                Else
                    DT.Columns.Add("Code_Store", GetType(Long))
                End If

                ' The grid is refreshed only when staging succeeds.
                If Data_Table_To_SQL("Import_Excel_Create", "TMP_Customer", DT, Nothing) = True Then
                    SMA()
                End If
            End If
        End Using
    End Sub
End Class
