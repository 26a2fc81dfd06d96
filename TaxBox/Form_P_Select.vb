' Shows a modal product picker that fills the MSH grid and returns the codes of the rows the user
' checks. The constructor runs the first load and then blocks on ShowDialog, so creating the form
' is what displays it. SMA rebuilds the grid from the ticked filters and is re-run by the filter
' button and the grid's Z_SMA event.
Imports ERP.Data
Imports TaxBox.Z_Models
Imports ERP.Tools
Imports ERP.Public

Public Class Form_P_Select
    Inherits TaxBox.Form

    ''' <summary>
    ''' The product class supplies the caption, column names, filter builders and table names used
    ''' by every query here.
    ''' </summary>
    Private xCls_Object As P_Product = CType(MVC_MDLS.Load_Class(MVC_Classes.Table_Type.P_Product), P_Product)

    Sub New(ByRef List_Code As List(Of Long))
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Text = xCls_Object.Z_Caption
        Me.BackColor = My.Settings.Form_BackColor
        '----------------------
        SMA()
        '-------------------
        MSH.Z_Resize_Auto(0)
        '------------------
        If Me.ShowDialog = Windows.Forms.DialogResult.Yes Then
            ' Checked rows are read through the product code column's caption, so the grid must
            ' show that column under that caption.
            List_Code = MSH.GetCheckedInGrid(xCls_Object.Code_Product.Caption)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If MSH.RowCount > 0 Then Me.MSH.Grid.Focus() : Me.MSH.Grid.Select()
    End Sub
    Private Sub MSH_Z_SMA() Handles MSH.Z_SMA
        SMA()
    End Sub
    Private Sub frm_MSH_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Before any search text is entered, focus goes to the search box; otherwise it goes to
        ' the grid when it has rows.
        If Me.cmdSelect.Visible And Me.MSH.txt_Find.Text = "" Then
            Me.MSH.Focus()
            Me.MSH.txt_Find.Focus()
        Else
            If Me.MSH.RowCount > 0 Then Me.MSH.Grid.Focus() : Me.MSH.Grid.Select()
        End If

    End Sub
    Private Sub SMA()
        Dim xFind As String = ""
        Dim xPA As New Data_ParametrCollection
        If CHB_Category.Checked Then
            If Me.List_Category.Check_Validate(Nothing) Then
                xFind = xFind & xCls_Object.Code_P_Category.Set_RPT_Param_In(Me.List_Category.Value, xCls_Object.Z_Name_Table_Dot)
            End If
        End If
        If CHB_Price.Checked Then
            If Me.Price2.Check_Validate(Nothing) Then xFind = xFind & xCls_Object.Price.Set_RPT_Between((Me.Price1.Val_Value), (Me.Price2.Val_Value), " AND ", Nothing)
        End If
        If CHB_TypeId.Checked Then
            If Me.ProductTypeId.Check_Validate(Nothing) Then
                ' Product type is passed as a parameter in xPA, while category and price are
                ' written into the filter text.
                xCls_Object.ProductTypeId.Set_Param(xPA, Me.ProductTypeId.Value, False)
                xFind = xFind & xCls_Object.ProductTypeId.DB_Name_Param(" AND ", " = ")
            End If
        End If
        '------------------
        xCls_Object.Z_SQL_Option = Nothing
        ' Filter text naming the temporary table is rewritten to the real table name.
        Public_SMA.SMA_Classes(MSH, xCls_Object, xFind.Replace(xCls_Object.Table_TMP, xCls_Object.Z_Name_Table), xPA, True, Nothing)
        '---------------------------------
        MSH.Z_Format_Auto()
    End Sub
    Private Sub cmdSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        Me.IS_Save = True
        ' Setting DialogResult closes the modal dialog and lets the constructor go on.
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub Cmd_Filter_Click(sender As Object, e As EventArgs) Handles Cmd_Filter.Click
        SMA()
    End Sub

    Private Sub CHB_TypeId_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_TypeId.CheckedChanged, CHB_Price.CheckedChanged, CHB_Category.CheckedChanged
        ' One handler serves all three checkboxes, and each enables only the inputs its filter
        ' reads in SMA.
        Select Case sender.name
            Case CHB_Category.Name
                List_Category.Enabled = sender.Checked
            Case CHB_TypeId.Name
                ProductTypeId.Enabled = sender.Checked
            Case CHB_Price.Name
                Price1.Enabled = sender.Checked
                Price2.Enabled = sender.Checked
        End Select
    End Sub
End Class
