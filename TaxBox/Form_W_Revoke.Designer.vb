<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Revoke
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
        Me.Serial_For_Revoke = New ERP.Tools.UC_TextBox()
        Me.Date_W_Faktor = New TaxBox.UC_Date_Time()
        Me.Olgo = New TaxBox.UC_ComboBox()
        Me.FaktorType = New TaxBox.UC_ComboBox()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmd_Inquiry = New Button()
        Me.cmd_Send = New Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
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
        Me.GroupBox1.Controls.Add(Me.cmd_Send)
        Me.GroupBox1.Controls.Add(Me.cmd_Inquiry)
        Me.GroupBox1.Controls.Add(Me.Code_Store)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 471)
        Me.GroupBox1.Size = New System.Drawing.Size(906, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Store, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmd_Inquiry, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmd_Send, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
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
        Me.GroupBox2.Controls.Add(Me.Serial_For_Revoke)
        Me.GroupBox2.Controls.Add(Me.Date_W_Faktor)
        Me.GroupBox2.Controls.Add(Me.Olgo)
        Me.GroupBox2.Controls.Add(Me.FaktorType)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(887, 283)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Serial_For_Revoke
        '
        Me.Serial_For_Revoke.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serial_For_Revoke.BackColor = System.Drawing.Color.Empty
        Me.Serial_For_Revoke.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serial_For_Revoke.Caption = "سریال فاکتور اصلی در دارایی:"
        Me.Serial_For_Revoke.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Serial_For_Revoke.IS_Validate = True
        Me.Serial_For_Revoke.Label_Size = 202
        Me.Serial_For_Revoke.Location = New System.Drawing.Point(7, 129)
        Me.Serial_For_Revoke.Max_Len = 100
        Me.Serial_For_Revoke.Name = "Serial_For_Revoke"
        Me.Serial_For_Revoke.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Serial_For_Revoke.Size = New System.Drawing.Size(873, 36)
        Me.Serial_For_Revoke.TabIndex = 10
        Me.Serial_For_Revoke.Text_Size = 671
        Me.Serial_For_Revoke.Validate_Visible = True
        Me.Serial_For_Revoke.Value = ""
        '
        'Date_W_Faktor
        '
        Me.Date_W_Faktor.BackColor = System.Drawing.SystemColors.Window
        Me.Date_W_Faktor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_W_Faktor.Caption = "تاریخ:"
        Me.Date_W_Faktor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_W_Faktor.Label_Size = 52
        Me.Date_W_Faktor.Location = New System.Drawing.Point(464, 81)
        Me.Date_W_Faktor.Miladi_Value = New Date(CType(0, Long))
        Me.Date_W_Faktor.Name = "Date_W_Faktor"
        Me.Date_W_Faktor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Date_W_Faktor.Size = New System.Drawing.Size(416, 36)
        Me.Date_W_Faktor.TabIndex = 8
        Me.Date_W_Faktor.Text_Size = 364
        Me.Date_W_Faktor.Value = "/00/00-0:0"
        '
        'Olgo
        '
        Me.Olgo.BackColor = System.Drawing.Color.Empty
        Me.Olgo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Olgo.Caption = "الگوی صورتحساب:"
        Me.Olgo.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Olgo.IS_Validate = True
        Me.Olgo.Items.AddRange(New Object() {"1 - فروش", "2 - طلا،جواهر و پلاتین", "3 - فروش ارزی", "4 - قراردا پیمانکاری", "5 - بلیت هواپیما"})
        Me.Olgo.Label_Size = 136
        Me.Olgo.Location = New System.Drawing.Point(7, 35)
        Me.Olgo.Name = "Olgo"
        Me.Olgo.SelectedIndex = -1
        Me.Olgo.Size = New System.Drawing.Size(416, 36)
        Me.Olgo.TabIndex = 9
        Me.Olgo.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Sabet
        Me.Olgo.Text_Size = 280
        Me.Olgo.Value = -1
        '
        'FaktorType
        '
        Me.FaktorType.BackColor = System.Drawing.Color.Empty
        Me.FaktorType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FaktorType.Caption = "نوع صورتحساب:"
        Me.FaktorType.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FaktorType.IS_Validate = True
        Me.FaktorType.Items.AddRange(New Object() {"1 - اطلاعات کامل", "2 - بدون اطلاعات خریدار(فقط نقدی)"})
        Me.FaktorType.Label_Size = 136
        Me.FaktorType.Location = New System.Drawing.Point(464, 35)
        Me.FaktorType.Name = "FaktorType"
        Me.FaktorType.SelectedIndex = -1
        Me.FaktorType.Size = New System.Drawing.Size(416, 36)
        Me.FaktorType.TabIndex = 7
        Me.FaktorType.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Sabet
        Me.FaktorType.Text_Size = 280
        Me.FaktorType.Value = -1
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 110
        Me.Code_Store.Location = New System.Drawing.Point(246, 23)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(356, 36)
        Me.Code_Store.TabIndex = 4
        Me.Code_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Z_Store
        Me.Code_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Sabet
        Me.Code_Store.Text_Size = 272
        Me.Code_Store.Validate_Visible = True
        Me.Code_Store.Value = 0.0R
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
        'cmd_Inquiry
        '
        Me.cmd_Inquiry.BackColor = System.Drawing.Color.Gold
        Me.cmd_Inquiry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Inquiry.Location = New System.Drawing.Point(111, 24)
        Me.cmd_Inquiry.Name = "cmd_Inquiry"
        Me.cmd_Inquiry.Size = New System.Drawing.Size(129, 35)
        Me.cmd_Inquiry.TabIndex = 13
        Me.cmd_Inquiry.Text = "استعلام"
        Me.cmd_Inquiry.UseVisualStyleBackColor = False
        '
        'cmd_Send
        '
        Me.cmd_Send.BackColor = System.Drawing.Color.Tomato
        Me.cmd_Send.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Send.Location = New System.Drawing.Point(111, 24)
        Me.cmd_Send.Name = "cmd_Send"
        Me.cmd_Send.Size = New System.Drawing.Size(129, 35)
        Me.cmd_Send.TabIndex = 14
        Me.cmd_Send.Text = "ارسال به دارایی"
        Me.cmd_Send.UseVisualStyleBackColor = False
        '
        'Form_W_Revoke
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 542)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_W_Revoke"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Code_Store As Z_Store
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Inquiry As Button
    Friend WithEvents cmd_Send As Button
    Friend WithEvents Date_W_Faktor As UC_Date_Time
    Friend WithEvents Olgo As UC_ComboBox
    Friend WithEvents FaktorType As UC_ComboBox
    Friend WithEvents Serial_For_Revoke As ERP.Tools.UC_TextBox
End Class
