<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Input
    Inherits TaxBox.Form_Save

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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Code_User_Transferee = New TaxBox.UC_SH()
        Me.Code_Provider = New TaxBox.UC_SH()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.DateClearance = New TaxBox.UC_Date()
        Me.Date_W_Input = New TaxBox.UC_Date()
        Me.CodeClearance = New ERP.Tools.UC_TextBox()
        Me.Code_Factor = New ERP.Tools.UC_TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.Code_Product = New TaxBox.UC_SH()
        Me.Cmd_Add = New System.Windows.Forms.Button()
        Me.Price = New ERP.Tools.UC_TextBox()
        Me.Num_Factor = New ERP.Tools.UC_TextBox()
        Me.MSH = New TaxBox.UC_Grid()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UC_Pic1 = New ERP.Tools.UC_Pic()
        Me.CMD_Import_Excel = New Button()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(762, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(608, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Code_Store)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 553)
        Me.GroupBox1.Size = New System.Drawing.Size(906, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Store, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(906, 547)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(898, 505)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "رسید ورود به انبار"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_User_Transferee)
        Me.GroupBox2.Controls.Add(Me.Code_Provider)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.DateClearance)
        Me.GroupBox2.Controls.Add(Me.Date_W_Input)
        Me.GroupBox2.Controls.Add(Me.CodeClearance)
        Me.GroupBox2.Controls.Add(Me.Code_Factor)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(887, 283)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_User_Transferee
        '
        Me.Code_User_Transferee.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_User_Transferee.Caption = "تحویل گیرنده:"
        Me.Code_User_Transferee.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_User_Transferee.Label_Size = 110
        Me.Code_User_Transferee.Location = New System.Drawing.Point(6, 72)
        Me.Code_User_Transferee.Name = "Code_User_Transferee"
        Me.Code_User_Transferee.Size = New System.Drawing.Size(452, 36)
        Me.Code_User_Transferee.TabIndex = 5
        Me.Code_User_Transferee.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Users
        Me.Code_User_Transferee.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fixed
        Me.Code_User_Transferee.Text_Size = 308
        Me.Code_User_Transferee.Value = 0R
        '
        'Code_Provider
        '
        Me.Code_Provider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Provider.Caption = "تامین کننده:"
        Me.Code_Provider.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Provider.IS_Validate = True
        Me.Code_Provider.Label_Size = 110
        Me.Code_Provider.Location = New System.Drawing.Point(465, 72)
        Me.Code_Provider.Name = "Code_Provider"
        Me.Code_Provider.Size = New System.Drawing.Size(416, 36)
        Me.Code_Provider.TabIndex = 4
        Me.Code_Provider.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Providers
        Me.Code_Provider.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fixed
        Me.Code_Provider.Text_Size = 272
        Me.Code_Provider.Value = 0R
        '
        'ShortDescription
        '
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 110
        Me.ShortDescription.Location = New System.Drawing.Point(7, 156)
        Me.ShortDescription.Max_Len = 1000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(874, 121)
        Me.ShortDescription.TabIndex = 6
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fixed
        Me.ShortDescription.Text_Size = 764
        Me.ShortDescription.Value = ""
        '
        'DateClearance
        '
        Me.DateClearance.BackColor = System.Drawing.SystemColors.Window
        Me.DateClearance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DateClearance.Caption = "تاریخ ترخیص:"
        Me.DateClearance.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DateClearance.Label_Size = 103
        Me.DateClearance.Location = New System.Drawing.Point(198, 26)
        Me.DateClearance.Miladi_Value = New Date(CType(0, Long))
        Me.DateClearance.Name = "DateClearance"
        Me.DateClearance.Size = New System.Drawing.Size(260, 36)
        Me.DateClearance.TabIndex = 2
        Me.DateClearance.Text_Size = 157
        Me.DateClearance.Value = ""
        '
        'Date_W_Input
        '
        Me.Date_W_Input.BackColor = System.Drawing.SystemColors.Window
        Me.Date_W_Input.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_W_Input.Caption = "تاریخ:"
        Me.Date_W_Input.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_W_Input.Label_Size = 52
        Me.Date_W_Input.Location = New System.Drawing.Point(655, 26)
        Me.Date_W_Input.Miladi_Value = New Date(CType(0, Long))
        Me.Date_W_Input.Name = "Date_W_Input"
        Me.Date_W_Input.Size = New System.Drawing.Size(226, 36)
        Me.Date_W_Input.TabIndex = 0
        Me.Date_W_Input.Text_Size = 174
        Me.Date_W_Input.Value = ""
        '
        'CodeClearance
        '
        Me.CodeClearance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CodeClearance.BackColor = System.Drawing.Color.Empty
        Me.CodeClearance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CodeClearance.Caption = "شماره بارنامه:"
        Me.CodeClearance.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CodeClearance.Label_Size = 110
        Me.CodeClearance.Location = New System.Drawing.Point(6, 26)
        Me.CodeClearance.Max_Len = 100
        Me.CodeClearance.Name = "CodeClearance"
        Me.CodeClearance.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.CodeClearance.Size = New System.Drawing.Size(190, 36)
        Me.CodeClearance.TabIndex = 3
        Me.CodeClearance.Text_Size = 80
        Me.CodeClearance.Value = ""
        '
        'Code_Factor
        '
        Me.Code_Factor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_Factor.BackColor = System.Drawing.Color.Empty
        Me.Code_Factor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Factor.Caption = "شمار فاکتور:"
        Me.Code_Factor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Factor.IS_Validate = True
        Me.Code_Factor.Label_Size = 98
        Me.Code_Factor.Location = New System.Drawing.Point(465, 26)
        Me.Code_Factor.Max_Len = 100
        Me.Code_Factor.Name = "Code_Factor"
        Me.Code_Factor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Factor.Size = New System.Drawing.Size(185, 36)
        Me.Code_Factor.TabIndex = 1
        Me.Code_Factor.Text_Size = 87
        Me.Code_Factor.Validate_Visible = True
        Me.Code_Factor.Value = ""
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.MSH)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(898, 505)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "اقلام کالا"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Code_Product)
        Me.GroupBox3.Controls.Add(Me.Cmd_Add)
        Me.GroupBox3.Controls.Add(Me.Price)
        Me.GroupBox3.Controls.Add(Me.Num_Factor)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(887, 72)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Code_Product
        '
        Me.Code_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Product.Caption = "کالا:"
        Me.Code_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Product.IS_Validate = True
        Me.Code_Product.Label_Size = 50
        Me.Code_Product.Location = New System.Drawing.Point(552, 29)
        Me.Code_Product.Name = "Code_Product"
        Me.Code_Product.Size = New System.Drawing.Size(329, 36)
        Me.Code_Product.TabIndex = 23
        Me.Code_Product.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Products
        Me.Code_Product.Text_Size = 246
        Me.Code_Product.Value = 0R
        '
        'Cmd_Add
        '
        Me.Cmd_Add.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Add.Location = New System.Drawing.Point(6, 29)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(36, 36)
        Me.Cmd_Add.TabIndex = 8
        Me.Cmd_Add.Text = "+"
        Me.Cmd_Add.UseVisualStyleBackColor = False
        '
        'Price
        '
        Me.Price.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price.BackColor = System.Drawing.Color.Empty
        Me.Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price.Caption = "مبلغ:"
        Me.Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price.Label_Size = 52
        Me.Price.Location = New System.Drawing.Point(48, 29)
        Me.Price.Max_Len = 15
        Me.Price.Name = "Price"
        Me.Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price.Size = New System.Drawing.Size(272, 36)
        Me.Price.TabIndex = 2
        Me.Price.Text_Size = 220
        Me.Price.Value = "0"
        '
        'Num_Factor
        '
        Me.Num_Factor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Factor.BackColor = System.Drawing.Color.Empty
        Me.Num_Factor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_Factor.Caption = "تعداد:"
        Me.Num_Factor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Num_Factor.IS_Validate = True
        Me.Num_Factor.Label_Size = 61
        Me.Num_Factor.Location = New System.Drawing.Point(326, 29)
        Me.Num_Factor.Max_Len = 9
        Me.Num_Factor.Name = "Num_Factor"
        Me.Num_Factor.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Int
        Me.Num_Factor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Num_Factor.Size = New System.Drawing.Size(220, 36)
        Me.Num_Factor.TabIndex = 1
        Me.Num_Factor.Text_Size = 159
        Me.Num_Factor.Validate_Visible = True
        Me.Num_Factor.Value = "0"
        '
        'MSH
        '
        Me.MSH.Caption = Nothing
        Me.MSH.Caption_Color = System.Drawing.Color.Black
        Me.MSH.Caption_Visible = False
        Me.MSH.ContextMenuStrip = Me.CMS_MSH
        Me.MSH.CurrentRowIndex = -1
        Me.MSH.DataSource = Nothing
        Me.MSH.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MSH.Location = New System.Drawing.Point(6, 84)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(887, 415)
        Me.MSH.TabIndex = 0
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = True
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Text2 = ""
        Me.MSH.Z_Find_Visible = False
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_Edit, Me.TMI_Delete})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(144, 48)
        '
        'TMI_Edit
        '
        Me.TMI_Edit.Name = "TMI_Edit"
        Me.TMI_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TMI_Edit.Size = New System.Drawing.Size(143, 22)
        Me.TMI_Edit.Text = "اصلاح"
        '
        'TMI_Delete
        '
        Me.TMI_Delete.Name = "TMI_Delete"
        Me.TMI_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TMI_Delete.Size = New System.Drawing.Size(143, 22)
        Me.TMI_Delete.Text = "حذف"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.UC_Pic1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(898, 505)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "اسکن ضمائم رسید"
        '
        'UC_Pic1
        '
        Me.UC_Pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Pic1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.UC_Pic1.Image = Nothing
        Me.UC_Pic1.Location = New System.Drawing.Point(6, 6)
        Me.UC_Pic1.Name = "UC_Pic1"
        Me.UC_Pic1.Scan_Visible = True
        Me.UC_Pic1.Size = New System.Drawing.Size(886, 493)
        Me.UC_Pic1.TabIndex = 0
        '
        'CMD_Import_Excel
        '
        Me.CMD_Import_Excel.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Import_Excel.BackgroundImage = My.Resources.Resources.Excel
        Me.CMD_Import_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CMD_Import_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Import_Excel.Location = New System.Drawing.Point(8, 7)
        Me.CMD_Import_Excel.Name = "CMD_Import_Excel"
        Me.CMD_Import_Excel.Size = New System.Drawing.Size(36, 36)
        Me.CMD_Import_Excel.TabIndex = 22
        Me.CMD_Import_Excel.UseVisualStyleBackColor = False
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 50
        Me.Code_Store.Location = New System.Drawing.Point(145, 24)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(416, 36)
        Me.Code_Store.TabIndex = 11
        Me.Code_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Z_Store
        Me.Code_Store.Text_Size = 321
        Me.Code_Store.Validate_Visible = True
        Me.Code_Store.Value = 0R
        '
        'Form_W_Input
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 624)
        Me.Controls.Add(Me.CMD_Import_Excel)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_W_Input"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.CMD_Import_Excel, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Code_Factor As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Date_W_Input As TaxBox.UC_Date
    Friend WithEvents CodeClearance As ERP.Tools.UC_TextBox
    Friend WithEvents DateClearance As TaxBox.UC_Date
    Friend WithEvents Code_Provider As TaxBox.UC_SH
    Friend WithEvents Code_User_Transferee As TaxBox.UC_SH
    Friend WithEvents UC_Pic1 As ERP.Tools.UC_Pic
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents Cmd_Add As System.Windows.Forms.Button
    Friend WithEvents Price As ERP.Tools.UC_TextBox
    Friend WithEvents Num_Factor As ERP.Tools.UC_TextBox
    Friend WithEvents MSH As TaxBox.UC_Grid
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMD_Import_Excel As Button
    Friend WithEvents Code_Product As TaxBox.UC_SH
    Friend WithEvents Code_Store As TaxBox.Z_Store
End Class
