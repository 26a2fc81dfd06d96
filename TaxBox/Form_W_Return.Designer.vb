<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Return
    Inherits Form_Save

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
        Me.Code_Store = New Z_Store()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.DateClearance = New UC_Date()
        Me.Date_W_Return = New UC_Date()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.Serial = New ERP.Tools.UC_TextBox()
        Me.Cmd_Add = New System.Windows.Forms.Button()
        Me.Num_Recive = New ERP.Tools.UC_TextBox()
        Me.Num_Factor = New ERP.Tools.UC_TextBox()
        Me.Code_Product = New UC_Barcode()
        Me.MSH = New UC_Grid()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.UC_Pic1 = New ERP.Tools.UC_Pic()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 471)
        Me.GroupBox1.Size = New System.Drawing.Size(906, 68)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(906, 465)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(898, 423)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "رسید برگشت از شعبه"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_Store)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.DateClearance)
        Me.GroupBox2.Controls.Add(Me.Date_W_Return)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(887, 283)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 110
        Me.Code_Store.Location = New System.Drawing.Point(465, 72)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(416, 36)
        Me.Code_Store.TabIndex = 4
        Me.Code_Store.Table_Type = CType(101, TaxBox.Z_Models.MVC_Classes.Table_Type)
        Me.Code_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto_Text_Size
        Me.Code_Store.Text_Size = 272
        Me.Code_Store.Value = 0.0R
        '
        'ShortDescription
        '
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 110
        Me.ShortDescription.Location = New System.Drawing.Point(7, 127)
        Me.ShortDescription.Max_Len = 1000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(874, 150)
        Me.ShortDescription.TabIndex = 6
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto_Text_Size
        Me.ShortDescription.Text_Size = 764
        Me.ShortDescription.Value = ""
        '
        'DateClearance
        '
        Me.DateClearance.BackColor = System.Drawing.SystemColors.Window
        Me.DateClearance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DateClearance.Caption = "تاریخ ارسال:"
        Me.DateClearance.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DateClearance.Label_Size = 91
        Me.DateClearance.Location = New System.Drawing.Point(7, 26)
        Me.DateClearance.Miladi_Value = New Date(CType(0, Long))
        Me.DateClearance.Name = "DateClearance"
        Me.DateClearance.Size = New System.Drawing.Size(416, 36)
        Me.DateClearance.TabIndex = 2
        Me.DateClearance.Text_Size = 325
        Me.DateClearance.Value = ""
        '
        'Date_W_Return
        '
        Me.Date_W_Return.BackColor = System.Drawing.SystemColors.Window
        Me.Date_W_Return.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_W_Return.Caption = "تاریخ:"
        Me.Date_W_Return.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_W_Return.Label_Size = 52
        Me.Date_W_Return.Location = New System.Drawing.Point(465, 26)
        Me.Date_W_Return.Miladi_Value = New Date(CType(0, Long))
        Me.Date_W_Return.Name = "Date_W_Return"
        Me.Date_W_Return.Size = New System.Drawing.Size(416, 36)
        Me.Date_W_Return.TabIndex = 0
        Me.Date_W_Return.Text_Size = 364
        Me.Date_W_Return.Value = ""
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.MSH)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(898, 423)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "اقلام کالا"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Serial)
        Me.GroupBox3.Controls.Add(Me.Cmd_Add)
        Me.GroupBox3.Controls.Add(Me.Num_Recive)
        Me.GroupBox3.Controls.Add(Me.Num_Factor)
        Me.GroupBox3.Controls.Add(Me.Code_Product)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(887, 122)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Serial
        '
        Me.Serial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serial.BackColor = System.Drawing.Color.Empty
        Me.Serial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serial.Caption = "سریال کالا:"
        Me.Serial.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Serial.Label_Size = 90
        Me.Serial.Location = New System.Drawing.Point(48, 71)
        Me.Serial.Max_Len = 100
        Me.Serial.Name = "Serial"
        Me.Serial.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Serial.Size = New System.Drawing.Size(410, 36)
        Me.Serial.TabIndex = 3
        Me.Serial.Text_Size = 320
        Me.Serial.Value = ""
        '
        'Cmd_Add
        '
        Me.Cmd_Add.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Add.Location = New System.Drawing.Point(6, 29)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(36, 78)
        Me.Cmd_Add.TabIndex = 8
        Me.Cmd_Add.Text = "+"
        Me.Cmd_Add.UseVisualStyleBackColor = False
        '
        'Num_Recive
        '
        Me.Num_Recive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Recive.BackColor = System.Drawing.Color.Empty
        Me.Num_Recive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_Recive.Caption = "تعداد تحویلی:"
        Me.Num_Recive.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Num_Recive.Label_Size = 107
        Me.Num_Recive.Location = New System.Drawing.Point(464, 71)
        Me.Num_Recive.Max_Len = 9
        Me.Num_Recive.Name = "Num_Recive"
        Me.Num_Recive.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Numeric
        Me.Num_Recive.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Num_Recive.Size = New System.Drawing.Size(190, 36)
        Me.Num_Recive.TabIndex = 2
        Me.Num_Recive.Text_Size = 83
        Me.Num_Recive.Value = "0"
        '
        'Num_Factor
        '
        Me.Num_Factor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Factor.BackColor = System.Drawing.Color.Empty
        Me.Num_Factor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_Factor.Caption = "تعداد در فاکتور:"
        Me.Num_Factor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Num_Factor.IS_Validate = True
        Me.Num_Factor.Label_Size = 121
        Me.Num_Factor.Location = New System.Drawing.Point(660, 71)
        Me.Num_Factor.Max_Len = 9
        Me.Num_Factor.Name = "Num_Factor"
        Me.Num_Factor.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Numeric
        Me.Num_Factor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Num_Factor.Size = New System.Drawing.Size(220, 36)
        Me.Num_Factor.TabIndex = 1
        Me.Num_Factor.Text_Size = 99
        Me.Num_Factor.Validate_Visible = True
        Me.Num_Factor.Value = "0"
        '
        'Code_Product
        '
        Me.Code_Product.Barcode = ""
        Me.Code_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Product.Caption = "کالا:"
        Me.Code_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Product.IS_Validate = True
        Me.Code_Product.Label_Size = 100
        Me.Code_Product.Location = New System.Drawing.Point(48, 29)
        Me.Code_Product.Name = "Code_Product"
        Me.Code_Product.Size = New System.Drawing.Size(832, 36)
        Me.Code_Product.TabIndex = 0
        Me.Code_Product.Table_Type = CType(130, TaxBox.Z_Models.MVC_Classes.Table_Type)
        Me.Code_Product.Text_Size = 566
        Me.Code_Product.Validate_Visible = False
        Me.Code_Product.Value = ""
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
        Me.MSH.Location = New System.Drawing.Point(6, 134)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(887, 283)
        Me.MSH.TabIndex = 0
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = False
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
        Me.TabPage2.Size = New System.Drawing.Size(898, 423)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "اسکن ضمائم رسید"
        '
        'UC_Pic1
        '
        Me.UC_Pic1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UC_Pic1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Pic1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.UC_Pic1.Image = Nothing
        Me.UC_Pic1.Location = New System.Drawing.Point(6, 6)
        Me.UC_Pic1.Name = "UC_Pic1"
        Me.UC_Pic1.Scan_Visible = True
        Me.UC_Pic1.Size = New System.Drawing.Size(886, 411)
        Me.UC_Pic1.TabIndex = 0
        '
        'Form_W_Return
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 542)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_W_Return"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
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
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Date_W_Return As TaxBox.UC_Date
    Friend WithEvents DateClearance As TaxBox.UC_Date
    Friend WithEvents Code_Store As TaxBox.Z_Store
    Friend WithEvents UC_Pic1 As ERP.Tools.UC_Pic
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents Serial As ERP.Tools.UC_TextBox
    Friend WithEvents Cmd_Add As System.Windows.Forms.Button
    Friend WithEvents Num_Recive As ERP.Tools.UC_TextBox
    Friend WithEvents Num_Factor As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Product As TaxBox.UC_Barcode
    Friend WithEvents MSH As TaxBox.UC_Grid
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
End Class
