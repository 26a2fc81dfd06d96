<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_POS
    Inherits Form_Save

    'فرم Overrides شده برای پاک کردن فهرست اجزای فرم را پاک می کند.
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

    'مورد نیاز برای طراح فرم ویندوز
    Private components As System.ComponentModel.IContainer

    'نکته: رویه زیر برای طراح فرم ویندوز مورد نیاز است
    'می توان آن را با استفاده از طراح فرم ویندوز تغییر داد.  
    'از ویرایشگر کد برای تغییر آن استفاده نکنید.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.Code_Bank = New TaxBox.UC_SH()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.TerminalID = New ERP.Tools.UC_TextBox()
        Me.Name_POS = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(691, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(537, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 356)
        Me.GroupBox1.Size = New System.Drawing.Size(835, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 338)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = My.MySettings.Default.Form_BackColor
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Form_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 296)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "صندوقدار"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.Code_Bank)
        Me.GroupBox2.Controls.Add(Me.Code_Store)
        Me.GroupBox2.Controls.Add(Me.TerminalID)
        Me.GroupBox2.Controls.Add(Me.Name_POS)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 285)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ShortDescription
        '
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 120
        Me.ShortDescription.Location = New System.Drawing.Point(7, 198)
        Me.ShortDescription.Max_Len = 500
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(805, 81)
        Me.ShortDescription.TabIndex = 6
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fix_100ّ
        Me.ShortDescription.Text_Size = 685
        Me.ShortDescription.Value = ""
        '
        'Code_Bank
        '
        Me.Code_Bank.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Bank.Caption = "حساب بانکی:"
        Me.Code_Bank.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Bank.IS_Validate = True
        Me.Code_Bank.Label_Size = 120
        Me.Code_Bank.Location = New System.Drawing.Point(6, 140)
        Me.Code_Bank.Name = "Code_Bank"
        Me.Code_Bank.Size = New System.Drawing.Size(806, 36)
        Me.Code_Bank.TabIndex = 5
        Me.Code_Bank.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_Bank
        Me.Code_Bank.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fix_100ّ
        Me.Code_Bank.Text_Size = 652
        Me.Code_Bank.Value = 0R
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 120
        Me.Code_Store.Location = New System.Drawing.Point(7, 81)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(806, 36)
        Me.Code_Store.TabIndex = 4
        Me.Code_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Z_Store
        Me.Code_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fix_100ّ
        Me.Code_Store.Text_Size = 652
        Me.Code_Store.Value = 0R
        '
        'TerminalID
        '
        Me.TerminalID.BackColor = System.Drawing.Color.Empty
        Me.TerminalID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TerminalID.Caption = "کد ترمینال:"
        Me.TerminalID.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TerminalID.IS_Validate = True
        Me.TerminalID.Label_Size = 120
        Me.TerminalID.Location = New System.Drawing.Point(6, 27)
        Me.TerminalID.Max_Len = 15
        Me.TerminalID.Name = "TerminalID"
        Me.TerminalID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TerminalID.Size = New System.Drawing.Size(400, 36)
        Me.TerminalID.TabIndex = 1
        Me.TerminalID.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fix_100ّ
        Me.TerminalID.Text_Size = 280
        Me.TerminalID.Validate_Visible = True
        Me.TerminalID.Value = ""
        '
        'Name_POS
        '
        Me.Name_POS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_POS.BackColor = System.Drawing.Color.Empty
        Me.Name_POS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_POS.Caption = "نام:"
        Me.Name_POS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_POS.IS_Validate = True
        Me.Name_POS.Label_Size = 120
        Me.Name_POS.Location = New System.Drawing.Point(413, 27)
        Me.Name_POS.Max_Len = 50
        Me.Name_POS.Name = "Name_POS"
        Me.Name_POS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_POS.Size = New System.Drawing.Size(400, 36)
        Me.Name_POS.TabIndex = 0
        Me.Name_POS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Fix_100ّ
        Me.Name_POS.Text_Size = 280
        Me.Name_POS.Validate_Visible = True
        Me.Name_POS.Value = ""
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(353, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Form_S_POS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(841, 427)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_POS"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Name_POS As ERP.Tools.UC_TextBox
    Friend WithEvents TerminalID As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Store As Z_Store
    Friend WithEvents Code_Bank As UC_SH
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
End Class
