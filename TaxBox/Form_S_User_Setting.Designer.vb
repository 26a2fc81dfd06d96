<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_User_Setting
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Level_U = New TaxBox.UC_ComboBox()
        Me.Code_Cashier = New TaxBox.UC_SH()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.CHB_Pass = New TaxBox.Checkbox()
        Me.Pass1 = New ERP.Tools.UC_TextBox()
        Me.Pass2 = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.txtCode = New ERP.Tools.UC_TextBox()
        Me.User_Name = New ERP.Tools.UC_TextBox()
        Me.Email_User = New ERP.Tools.UC_TextBox()
        Me.Mobile_User = New ERP.Tools.UC_TextBox()
        Me.Internal_User = New ERP.Tools.UC_TextBox()
        Me.Fame_User = New ERP.Tools.UC_TextBox()
        Me.Name_User = New ERP.Tools.UC_TextBox()
        Me.Pic_User = New ERP.Tools.UC_Pic()
        Me.UC_TextBox7 = New ERP.Tools.UC_TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MSH = New TaxBox.UC_Grid()
        Me.Status = New TaxBox.Checkbox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(689, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 591)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 585)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.Level_U)
        Me.TabPage1.Controls.Add(Me.Code_Cashier)
        Me.TabPage1.Controls.Add(Me.Code_Store)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Pic_User)
        Me.TabPage1.Controls.Add(Me.UC_TextBox7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 543)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی کاربر"
        '
        'Level_U
        '
        Me.Level_U.BackColor = System.Drawing.Color.Empty
        Me.Level_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Level_U.Caption = "سطح:"
        Me.Level_U.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Level_U.IS_Validate = True
        Me.Level_U.Items.AddRange(New Object() {"1 - مدیر سیستم", "2 - کاربر اداری", "3 - مدیر شعبه", "4 - مدیر صندوق", "5 - صندوقدار", "6 - کاربر ساده"})
        Me.Level_U.Label_Size = 100
        Me.Level_U.Location = New System.Drawing.Point(266, 405)
        Me.Level_U.Name = "Level_U"
        Me.Level_U.SelectedIndex = -1
        Me.Level_U.Size = New System.Drawing.Size(550, 36)
        Me.Level_U.TabIndex = 14
        Me.Level_U.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Level_U.Text_Size = 450
        Me.Level_U.Value = -1
        '
        'Code_Cashier
        '
        Me.Code_Cashier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Cashier.Caption = "صندوق:"
        Me.Code_Cashier.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Cashier.Label_Size = 100
        Me.Code_Cashier.Location = New System.Drawing.Point(266, 491)
        Me.Code_Cashier.Name = "Code_Cashier"
        Me.Code_Cashier.Size = New System.Drawing.Size(550, 36)
        Me.Code_Cashier.TabIndex = 13
        Me.Code_Cashier.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_Cashier
        Me.Code_Cashier.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Code_Cashier.Text_Size = 416
        Me.Code_Cashier.Value = 0.0R
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.Label_Size = 100
        Me.Code_Store.Location = New System.Drawing.Point(266, 447)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(550, 36)
        Me.Code_Store.TabIndex = 12
        Me.Code_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.A_Store
        Me.Code_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Code_Store.Text_Size = 416
        Me.Code_Store.Value = 0.0R
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CHB_Pass)
        Me.GroupBox3.Controls.Add(Me.Pass1)
        Me.GroupBox3.Controls.Add(Me.Pass2)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 233)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(819, 63)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'CHB_Pass
        '
        Me.CHB_Pass.AutoSize = True
        Me.CHB_Pass.Checked = True
        Me.CHB_Pass.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CHB_Pass.Location = New System.Drawing.Point(660, 23)
        Me.CHB_Pass.Name = "CHB_Pass"
        Me.CHB_Pass.Size = New System.Drawing.Size(153, 33)
        Me.CHB_Pass.TabIndex = 4
        Me.CHB_Pass.Text = "رمز عبور تغییر کند؟"
        Me.CHB_Pass.UseVisualStyleBackColor = True
        Me.CHB_Pass.Value = 1
        '
        'Pass1
        '
        Me.Pass1.BackColor = System.Drawing.Color.Empty
        Me.Pass1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pass1.Caption = "رمز عبور جدید:"
        Me.Pass1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Pass1.IS_Validate = True
        Me.Pass1.Label_Size = 118
        Me.Pass1.Location = New System.Drawing.Point(338, 21)
        Me.Pass1.Max_Len = 50
        Me.Pass1.Name = "Pass1"
        Me.Pass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pass1.Size = New System.Drawing.Size(307, 36)
        Me.Pass1.TabIndex = 2
        Me.Pass1.Text_Size = 189
        Me.Pass1.Validate_Visible = True
        Me.Pass1.Value = ""
        '
        'Pass2
        '
        Me.Pass2.BackColor = System.Drawing.Color.Empty
        Me.Pass2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pass2.Caption = "تکرار رمز جدید:"
        Me.Pass2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Pass2.IS_Validate = True
        Me.Pass2.Label_Size = 122
        Me.Pass2.Location = New System.Drawing.Point(6, 21)
        Me.Pass2.Max_Len = 50
        Me.Pass2.Name = "Pass2"
        Me.Pass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pass2.Size = New System.Drawing.Size(307, 36)
        Me.Pass2.TabIndex = 3
        Me.Pass2.Text_Size = 185
        Me.Pass2.Validate_Visible = True
        Me.Pass2.Value = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtCode)
        Me.GroupBox2.Controls.Add(Me.User_Name)
        Me.GroupBox2.Controls.Add(Me.Email_User)
        Me.GroupBox2.Controls.Add(Me.Mobile_User)
        Me.GroupBox2.Controls.Add(Me.Internal_User)
        Me.GroupBox2.Controls.Add(Me.Fame_User)
        Me.GroupBox2.Controls.Add(Me.Name_User)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 221)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.Empty
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Caption = "کد کاربری:"
        Me.txtCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.txtCode.IS_Validate = True
        Me.txtCode.Label_Size = 100
        Me.txtCode.Location = New System.Drawing.Point(412, 25)
        Me.txtCode.Max_Len = 6
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Int
        Me.txtCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.Size = New System.Drawing.Size(400, 36)
        Me.txtCode.TabIndex = 0
        Me.txtCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.txtCode.Text_Size = 300
        Me.txtCode.Validate_Visible = True
        Me.txtCode.Value = "0"
        '
        'User_Name
        '
        Me.User_Name.BackColor = System.Drawing.Color.Empty
        Me.User_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.User_Name.Caption = "نام کاربری:"
        Me.User_Name.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.User_Name.IS_Validate = True
        Me.User_Name.Label_Size = 100
        Me.User_Name.Location = New System.Drawing.Point(412, 74)
        Me.User_Name.Max_Len = 50
        Me.User_Name.Name = "User_Name"
        Me.User_Name.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.User_Name.Size = New System.Drawing.Size(400, 36)
        Me.User_Name.TabIndex = 1
        Me.User_Name.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.User_Name.Text_Size = 300
        Me.User_Name.Validate_Visible = True
        Me.User_Name.Value = ""
        '
        'Email_User
        '
        Me.Email_User.BackColor = System.Drawing.Color.Empty
        Me.Email_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Email_User.Caption = "آدرس ایمیل:"
        Me.Email_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Email_User.Label_Size = 100
        Me.Email_User.Location = New System.Drawing.Point(6, 74)
        Me.Email_User.Max_Len = 50
        Me.Email_User.Name = "Email_User"
        Me.Email_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Email_User.Size = New System.Drawing.Size(400, 36)
        Me.Email_User.TabIndex = 2
        Me.Email_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Email_User.Text_Size = 300
        Me.Email_User.Value = ""
        '
        'Mobile_User
        '
        Me.Mobile_User.BackColor = System.Drawing.Color.Empty
        Me.Mobile_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile_User.Caption = "تلفن همراه:"
        Me.Mobile_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile_User.Label_Size = 100
        Me.Mobile_User.Location = New System.Drawing.Point(6, 171)
        Me.Mobile_User.Max_Len = 11
        Me.Mobile_User.Name = "Mobile_User"
        Me.Mobile_User.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Mobile
        Me.Mobile_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile_User.Size = New System.Drawing.Size(400, 36)
        Me.Mobile_User.TabIndex = 6
        Me.Mobile_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Mobile_User.Text_Size = 300
        Me.Mobile_User.Value = ""
        '
        'Internal_User
        '
        Me.Internal_User.BackColor = System.Drawing.Color.Empty
        Me.Internal_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Internal_User.Caption = "شماره داخلی:"
        Me.Internal_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Internal_User.Label_Size = 100
        Me.Internal_User.Location = New System.Drawing.Point(413, 171)
        Me.Internal_User.Max_Len = 11
        Me.Internal_User.Name = "Internal_User"
        Me.Internal_User.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Internal_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Internal_User.Size = New System.Drawing.Size(400, 36)
        Me.Internal_User.TabIndex = 5
        Me.Internal_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Internal_User.Text_Size = 300
        Me.Internal_User.Value = ""
        '
        'Fame_User
        '
        Me.Fame_User.BackColor = System.Drawing.Color.Empty
        Me.Fame_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fame_User.Caption = "نام خانوادگی:"
        Me.Fame_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Fame_User.IS_Validate = True
        Me.Fame_User.Label_Size = 100
        Me.Fame_User.Location = New System.Drawing.Point(6, 122)
        Me.Fame_User.Max_Len = 50
        Me.Fame_User.Name = "Fame_User"
        Me.Fame_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Fame_User.Size = New System.Drawing.Size(400, 36)
        Me.Fame_User.TabIndex = 4
        Me.Fame_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Fame_User.Text_Size = 300
        Me.Fame_User.Validate_Visible = True
        Me.Fame_User.Value = ""
        '
        'Name_User
        '
        Me.Name_User.BackColor = System.Drawing.Color.Empty
        Me.Name_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_User.Caption = "نام :"
        Me.Name_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_User.Label_Size = 100
        Me.Name_User.Location = New System.Drawing.Point(413, 122)
        Me.Name_User.Max_Len = 50
        Me.Name_User.Name = "Name_User"
        Me.Name_User.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_User.Size = New System.Drawing.Size(400, 36)
        Me.Name_User.TabIndex = 3
        Me.Name_User.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.Name_User.Text_Size = 300
        Me.Name_User.Value = ""
        '
        'Pic_User
        '
        Me.Pic_User.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic_User.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.Pic_User.Image = Nothing
        Me.Pic_User.Location = New System.Drawing.Point(9, 306)
        Me.Pic_User.Name = "Pic_User"
        Me.Pic_User.Scan_Visible = True
        Me.Pic_User.Size = New System.Drawing.Size(248, 232)
        Me.Pic_User.TabIndex = 7
        '
        'UC_TextBox7
        '
        Me.UC_TextBox7.BackColor = System.Drawing.Color.Empty
        Me.UC_TextBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_TextBox7.Caption = "توضیحات:"
        Me.UC_TextBox7.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_TextBox7.Label_Size = 100
        Me.UC_TextBox7.Location = New System.Drawing.Point(266, 306)
        Me.UC_TextBox7.Max_Len = 150
        Me.UC_TextBox7.Name = "UC_TextBox7"
        Me.UC_TextBox7.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.UC_TextBox7.Size = New System.Drawing.Size(550, 87)
        Me.UC_TextBox7.TabIndex = 7
        Me.UC_TextBox7.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Normal_Row
        Me.UC_TextBox7.Text_Size = 450
        Me.UC_TextBox7.Value = ""
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.MSH)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 543)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "دسترسی های کاربر"
        '
        'MSH
        '
        Me.MSH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MSH.Caption = Nothing
        Me.MSH.Caption_Color = System.Drawing.Color.Black
        Me.MSH.Caption_Visible = False
        Me.MSH.CurrentRowIndex = -1
        Me.MSH.DataSource = Nothing
        Me.MSH.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MSH.Location = New System.Drawing.Point(3, 3)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(819, 470)
        Me.MSH.TabIndex = 0
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = False
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Text2 = ""
        Me.MSH.Z_Find_Visible = False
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
        'Form_S_User_Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 662)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_User_Setting"
        Me.Text = "تعریف کاربران"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Pass2 As ERP.Tools.UC_TextBox
    Friend WithEvents Fame_User As ERP.Tools.UC_TextBox
    Friend WithEvents Name_User As ERP.Tools.UC_TextBox
    Friend WithEvents Pass1 As ERP.Tools.UC_TextBox
    Friend WithEvents Mobile_User As ERP.Tools.UC_TextBox
    Friend WithEvents Internal_User As ERP.Tools.UC_TextBox
    Friend WithEvents Email_User As ERP.Tools.UC_TextBox
    Friend WithEvents Pic_User As ERP.Tools.UC_Pic
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents UC_TextBox7 As ERP.Tools.UC_TextBox
    Friend WithEvents MSH As UC_Grid
    Friend WithEvents Status As Checkbox
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents CHB_Pass As Checkbox
    Friend WithEvents User_Name As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Store As Z_Store
    Friend WithEvents txtCode As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Cashier As UC_SH
    Friend WithEvents Level_U As UC_ComboBox
End Class
