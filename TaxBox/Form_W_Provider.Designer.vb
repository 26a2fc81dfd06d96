<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Provider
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.Name_Provider = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.NationalCode = New ERP.Tools.UC_TextBox()
        Me.EconomicalNumber = New ERP.Tools.UC_TextBox()
        Me.PostalCode = New ERP.Tools.UC_TextBox()
        Me.Shobe_CS = New ERP.Tools.UC_TextBox()
        Me.Gender = New TaxBox.UC_ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(689, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 447)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 441)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 399)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مشخصات "
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Gender)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.Name_Provider)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 387)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ShortDescription
        '
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 86
        Me.ShortDescription.Location = New System.Drawing.Point(7, 290)
        Me.ShortDescription.Max_Len = 10000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(801, 84)
        Me.ShortDescription.TabIndex = 2
        Me.ShortDescription.Text_Size = 715
        Me.ShortDescription.Value = ""
        '
        'Name_Provider
        '
        Me.Name_Provider.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_Provider.BackColor = System.Drawing.Color.Empty
        Me.Name_Provider.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Provider.Caption = "نام تامین کننده:"
        Me.Name_Provider.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Provider.IS_Validate = True
        Me.Name_Provider.Label_Size = 150
        Me.Name_Provider.Location = New System.Drawing.Point(6, 26)
        Me.Name_Provider.Max_Len = 100
        Me.Name_Provider.Name = "Name_Provider"
        Me.Name_Provider.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Provider.Size = New System.Drawing.Size(802, 36)
        Me.Name_Provider.TabIndex = 0
        Me.Name_Provider.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.Name_Provider.Text_Size = 652
        Me.Name_Provider.Validate_Visible = True
        Me.Name_Provider.Value = ""
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(323, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NationalCode)
        Me.GroupBox3.Controls.Add(Me.EconomicalNumber)
        Me.GroupBox3.Controls.Add(Me.PostalCode)
        Me.GroupBox3.Controls.Add(Me.Shobe_CS)
        Me.GroupBox3.Location = New System.Drawing.Point(-2, 133)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(819, 137)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "مشخصات حقوقی"
        '
        'NationalCode
        '
        Me.NationalCode.BackColor = System.Drawing.Color.Empty
        Me.NationalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NationalCode.Caption = "کد ملی:"
        Me.NationalCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NationalCode.Label_Size = 120
        Me.NationalCode.Location = New System.Drawing.Point(412, 86)
        Me.NationalCode.Max_Len = 50
        Me.NationalCode.Name = "NationalCode"
        Me.NationalCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.NationalCode.Size = New System.Drawing.Size(400, 36)
        Me.NationalCode.TabIndex = 2
        Me.NationalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.NationalCode.Text_Size = 280
        Me.NationalCode.Value = ""
        '
        'EconomicalNumber
        '
        Me.EconomicalNumber.BackColor = System.Drawing.Color.Empty
        Me.EconomicalNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EconomicalNumber.Caption = "شماره اقتصادی:"
        Me.EconomicalNumber.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.EconomicalNumber.Label_Size = 120
        Me.EconomicalNumber.Location = New System.Drawing.Point(6, 86)
        Me.EconomicalNumber.Max_Len = 50
        Me.EconomicalNumber.Name = "EconomicalNumber"
        Me.EconomicalNumber.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.EconomicalNumber.Size = New System.Drawing.Size(400, 36)
        Me.EconomicalNumber.TabIndex = 3
        Me.EconomicalNumber.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.EconomicalNumber.Text_Size = 280
        Me.EconomicalNumber.Value = ""
        '
        'PostalCode
        '
        Me.PostalCode.BackColor = System.Drawing.Color.Empty
        Me.PostalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostalCode.Caption = "کد پستی:"
        Me.PostalCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PostalCode.Label_Size = 120
        Me.PostalCode.Location = New System.Drawing.Point(412, 35)
        Me.PostalCode.Max_Len = 50
        Me.PostalCode.Name = "PostalCode"
        Me.PostalCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PostalCode.Size = New System.Drawing.Size(400, 36)
        Me.PostalCode.TabIndex = 0
        Me.PostalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.PostalCode.Text_Size = 280
        Me.PostalCode.Value = ""
        '
        'Shobe_CS
        '
        Me.Shobe_CS.BackColor = System.Drawing.Color.Empty
        Me.Shobe_CS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shobe_CS.Caption = "کد شعبه خریدار:"
        Me.Shobe_CS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Shobe_CS.Label_Size = 120
        Me.Shobe_CS.Location = New System.Drawing.Point(6, 35)
        Me.Shobe_CS.Max_Len = 50
        Me.Shobe_CS.Name = "Shobe_CS"
        Me.Shobe_CS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Shobe_CS.Size = New System.Drawing.Size(400, 36)
        Me.Shobe_CS.TabIndex = 1
        Me.Shobe_CS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.Shobe_CS.Text_Size = 280
        Me.Shobe_CS.Value = ""
        '
        'Gender
        '
        Me.Gender.BackColor = System.Drawing.Color.Empty
        Me.Gender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gender.Caption = "نوع شخص:"
        Me.Gender.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gender.IS_Validate = True
        Me.Gender.Items.AddRange(New Object() {"1 - حقیقی", "2 - حقوقی", "3 - مشارکت مدنی", "4- اتباع غیر ایرانی", "5- مصرف کننده نهایی"})
        Me.Gender.Label_Size = 120
        Me.Gender.Location = New System.Drawing.Point(408, 75)
        Me.Gender.Name = "Gender"
        Me.Gender.SelectedIndex = -1
        Me.Gender.Size = New System.Drawing.Size(400, 36)
        Me.Gender.TabIndex = 4
        Me.Gender.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.IS_Edit
        Me.Gender.Text_Size = 280
        Me.Gender.Value = -1
        '
        'Form_W_Provider
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 518)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_W_Provider"
        Me.Text = "تامین کنندگان کالا"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Name_Provider As ERP.Tools.UC_TextBox
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents NationalCode As ERP.Tools.UC_TextBox
    Friend WithEvents EconomicalNumber As ERP.Tools.UC_TextBox
    Friend WithEvents PostalCode As ERP.Tools.UC_TextBox
    Friend WithEvents Shobe_CS As ERP.Tools.UC_TextBox
    Friend WithEvents Gender As TaxBox.UC_ComboBox
End Class
