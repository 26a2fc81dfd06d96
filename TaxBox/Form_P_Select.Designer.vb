<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_Select
    Inherits TaxBox.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TMI_OPTION = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.MSH = New ERP.Tools.UC_Grid()
        Me.ProductTypeId = New TaxBox.UC_ComboBox()
        Me.Price1 = New ERP.Tools.UC_TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.List_Category = New TaxBox.UC_SH_Multi_MSH()
        Me.Cmd_Filter = New System.Windows.Forms.Button()
        Me.Price2 = New ERP.Tools.UC_TextBox()
        Me.CHB_TypeId = New ERP.Tools.Checkbox()
        Me.CHB_Price = New ERP.Tools.Checkbox()
        Me.CHB_Category = New ERP.Tools.Checkbox()
        Me.GroupBox1.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSelect)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdSelect, 0)
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_New, Me.TMI_Edit, Me.TMI_Delete, Me.TMI_Print, Me.ToolStripSeparator1, Me.TMI_OPTION})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(159, 120)
        '
        'TMI_New
        '
        Me.TMI_New.Name = "TMI_New"
        Me.TMI_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.TMI_New.Size = New System.Drawing.Size(158, 22)
        Me.TMI_New.Text = "جدید"
        '
        'TMI_Edit
        '
        Me.TMI_Edit.Name = "TMI_Edit"
        Me.TMI_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TMI_Edit.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Edit.Text = "اصلاح"
        '
        'TMI_Delete
        '
        Me.TMI_Delete.Name = "TMI_Delete"
        Me.TMI_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TMI_Delete.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Delete.Text = "حذف"
        '
        'TMI_Print
        '
        Me.TMI_Print.Name = "TMI_Print"
        Me.TMI_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.TMI_Print.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Print.Text = "چاپ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'TMI_OPTION
        '
        Me.TMI_OPTION.Name = "TMI_OPTION"
        Me.TMI_OPTION.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.TMI_OPTION.Size = New System.Drawing.Size(158, 22)
        Me.TMI_OPTION.Text = "OPTION"
        '
        'cmdSelect
        '
        Me.cmdSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelect.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelect.Location = New System.Drawing.Point(889, 24)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(108, 35)
        Me.cmdSelect.TabIndex = 18
        Me.cmdSelect.Text = "انتخاب"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'MSH
        '
        Me.MSH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MSH.Caption = Nothing
        Me.MSH.Caption_Color = System.Drawing.Color.Black
        Me.MSH.Caption_Visible = False
        Me.MSH.ContextMenuStrip = Me.CMS_MSH
        Me.MSH.CurrentRowIndex = -1
        Me.MSH.DataSource = Nothing
        Me.MSH.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MSH.Location = New System.Drawing.Point(5, 165)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(1002, 389)
        Me.MSH.TabIndex = 12
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = True
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Text2 = ""
        '
        'ProductTypeId
        '
        Me.ProductTypeId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductTypeId.BackColor = System.Drawing.Color.Empty
        Me.ProductTypeId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProductTypeId.Caption = "نوع محصول:"
        Me.ProductTypeId.Enabled = False
        Me.ProductTypeId.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ProductTypeId.IS_Validate = True
        Me.ProductTypeId.Items.AddRange(New Object() {"1 - ساده", "2 - دسته بندی شده"})
        Me.ProductTypeId.Label_Size = 160
        Me.ProductTypeId.Location = New System.Drawing.Point(567, 16)
        Me.ProductTypeId.Name = "ProductTypeId"
        Me.ProductTypeId.SelectedIndex = -1
        Me.ProductTypeId.Size = New System.Drawing.Size(400, 36)
        Me.ProductTypeId.TabIndex = 13
        Me.ProductTypeId.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fill
        Me.ProductTypeId.Text_Size = 240
        Me.ProductTypeId.Value = -1
        '
        'Price1
        '
        Me.Price1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price1.BackColor = System.Drawing.Color.Empty
        Me.Price1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price1.Caption = "قیمت:"
        Me.Price1.Enabled = False
        Me.Price1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price1.IS_Validate = True
        Me.Price1.Label_Size = 63
        Me.Price1.Location = New System.Drawing.Point(774, 68)
        Me.Price1.Max_Len = 15
        Me.Price1.Name = "Price1"
        Me.Price1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.Price1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price1.Size = New System.Drawing.Size(193, 36)
        Me.Price1.TabIndex = 17
        Me.Price1.Text_Size = 130
        Me.Price1.Value = "0"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(5, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1002, 156)
        Me.TabControl1.TabIndex = 23
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.List_Category)
        Me.TabPage1.Controls.Add(Me.Cmd_Filter)
        Me.TabPage1.Controls.Add(Me.Price2)
        Me.TabPage1.Controls.Add(Me.CHB_TypeId)
        Me.TabPage1.Controls.Add(Me.CHB_Price)
        Me.TabPage1.Controls.Add(Me.CHB_Category)
        Me.TabPage1.Controls.Add(Me.Price1)
        Me.TabPage1.Controls.Add(Me.ProductTypeId)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(994, 114)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "فیلتر محصولات"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'List_Category
        '
        Me.List_Category.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.List_Category.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.List_Category.Caption = "دسته بندی:"
        Me.List_Category.Enabled = False
        Me.List_Category.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Category.Label_Size = 0
        Me.List_Category.Location = New System.Drawing.Point(9, 16)
        Me.List_Category.Name = "List_Category"
        Me.List_Category.Size = New System.Drawing.Size(375, 36)
        Me.List_Category.TabIndex = 58
        Me.List_Category.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_Category
        Me.List_Category.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fill
        Me.List_Category.Text_Size = 202
        Me.List_Category.Value = Nothing
        '
        'Cmd_Filter
        '
        Me.Cmd_Filter.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd_Filter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Filter.Location = New System.Drawing.Point(9, 62)
        Me.Cmd_Filter.Name = "Cmd_Filter"
        Me.Cmd_Filter.Size = New System.Drawing.Size(140, 35)
        Me.Cmd_Filter.TabIndex = 30
        Me.Cmd_Filter.Text = "اعمال فیلتر"
        Me.Cmd_Filter.UseVisualStyleBackColor = False
        '
        'Price2
        '
        Me.Price2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price2.BackColor = System.Drawing.Color.Empty
        Me.Price2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price2.Caption = "تا:"
        Me.Price2.Enabled = False
        Me.Price2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price2.IS_Validate = True
        Me.Price2.Label_Size = 35
        Me.Price2.Location = New System.Drawing.Point(592, 68)
        Me.Price2.Max_Len = 15
        Me.Price2.Name = "Price2"
        Me.Price2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.Price2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price2.Size = New System.Drawing.Size(176, 36)
        Me.Price2.TabIndex = 29
        Me.Price2.Text_Size = 141
        Me.Price2.Value = "0"
        '
        'CHB_TypeId
        '
        Me.CHB_TypeId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_TypeId.AutoSize = True
        Me.CHB_TypeId.Location = New System.Drawing.Point(973, 27)
        Me.CHB_TypeId.Name = "CHB_TypeId"
        Me.CHB_TypeId.Size = New System.Drawing.Size(15, 14)
        Me.CHB_TypeId.TabIndex = 26
        Me.CHB_TypeId.UseVisualStyleBackColor = True
        Me.CHB_TypeId.Value = 0
        '
        'CHB_Price
        '
        Me.CHB_Price.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Price.AutoSize = True
        Me.CHB_Price.Location = New System.Drawing.Point(973, 79)
        Me.CHB_Price.Name = "CHB_Price"
        Me.CHB_Price.Size = New System.Drawing.Size(15, 14)
        Me.CHB_Price.TabIndex = 25
        Me.CHB_Price.UseVisualStyleBackColor = True
        Me.CHB_Price.Value = 0
        '
        'CHB_Category
        '
        Me.CHB_Category.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Category.AutoSize = True
        Me.CHB_Category.Location = New System.Drawing.Point(390, 27)
        Me.CHB_Category.Name = "CHB_Category"
        Me.CHB_Category.Size = New System.Drawing.Size(15, 14)
        Me.CHB_Category.TabIndex = 24
        Me.CHB_Category.UseVisualStyleBackColor = True
        Me.CHB_Category.Value = 0
        '
        'Form_P_Select
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1012, 623)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MSH)
        Me.Name = "Form_P_Select"
        Me.Text = "انتخاب محصولات"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.MSH, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents MSH As ERP.Tools.UC_Grid
    Friend WithEvents TMI_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_OPTION As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProductTypeId As TaxBox.UC_ComboBox
    Friend WithEvents Price1 As ERP.Tools.UC_TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CHB_TypeId As ERP.Tools.Checkbox
    Friend WithEvents CHB_Price As ERP.Tools.Checkbox
    Friend WithEvents CHB_Category As ERP.Tools.Checkbox
    Friend WithEvents Price2 As ERP.Tools.UC_TextBox
    Friend WithEvents Cmd_Filter As System.Windows.Forms.Button
    Friend WithEvents List_Category As TaxBox.UC_SH_Multi_MSH
End Class
