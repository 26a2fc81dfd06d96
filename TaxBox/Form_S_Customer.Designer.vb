<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_Customer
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
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.NationalCode = New ERP.Tools.UC_TextBox()
        Me.EconomicalNumber = New ERP.Tools.UC_TextBox()
        Me.PostalCode = New ERP.Tools.UC_TextBox()
        Me.Shobe_CS = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.ADD_Customer = New ERP.Tools.UC_TextBox()
        Me.Code_S_City = New TaxBox.UC_SH()
        Me.Mobile = New ERP.Tools.UC_TextBox()
        Me.CustomerType = New TaxBox.UC_ComboBox()
        Me.CustomerName = New ERP.Tools.UC_TextBox()
        Me.Description = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.Code_SF = New ERP.Tools.UC_TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(689, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Code_Store)
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 517)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Store, 0)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 511)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = My.MySettings.Default.Form_BackColor
        Me.TabPage1.Controls.Add(Me.Code_SF)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Description)
        Me.TabPage1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "Form_BackColor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 469)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی مشتری"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.NationalCode)
        Me.GroupBox3.Controls.Add(Me.EconomicalNumber)
        Me.GroupBox3.Controls.Add(Me.PostalCode)
        Me.GroupBox3.Controls.Add(Me.Shobe_CS)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 193)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(819, 137)
        Me.GroupBox3.TabIndex = 5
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
        Me.NationalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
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
        Me.EconomicalNumber.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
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
        Me.PostalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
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
        Me.Shobe_CS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Shobe_CS.Text_Size = 280
        Me.Shobe_CS.Value = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.ADD_Customer)
        Me.GroupBox2.Controls.Add(Me.Code_S_City)
        Me.GroupBox2.Controls.Add(Me.Mobile)
        Me.GroupBox2.Controls.Add(Me.CustomerType)
        Me.GroupBox2.Controls.Add(Me.CustomerName)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 181)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'ADD_Customer
        '
        Me.ADD_Customer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD_Customer.BackColor = System.Drawing.Color.Empty
        Me.ADD_Customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ADD_Customer.Caption = "آدرس:"
        Me.ADD_Customer.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ADD_Customer.Label_Size = 120
        Me.ADD_Customer.Location = New System.Drawing.Point(6, 130)
        Me.ADD_Customer.Max_Len = 150
        Me.ADD_Customer.Name = "ADD_Customer"
        Me.ADD_Customer.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ADD_Customer.Size = New System.Drawing.Size(807, 36)
        Me.ADD_Customer.TabIndex = 8
        Me.ADD_Customer.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.ADD_Customer.Text_Size = 687
        Me.ADD_Customer.Value = ""
        '
        'Code_S_City
        '
        Me.Code_S_City.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_S_City.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_S_City.Caption = "شهر:"
        Me.Code_S_City.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_S_City.IS_Validate = True
        Me.Code_S_City.Label_Size = 120
        Me.Code_S_City.Location = New System.Drawing.Point(6, 78)
        Me.Code_S_City.Name = "Code_S_City"
        Me.Code_S_City.Size = New System.Drawing.Size(400, 36)
        Me.Code_S_City.TabIndex = 4
        Me.Code_S_City.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_City
        Me.Code_S_City.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Code_S_City.Text_Size = 246
        Me.Code_S_City.Value = 0R
        '
        'Mobile
        '
        Me.Mobile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mobile.BackColor = System.Drawing.Color.Empty
        Me.Mobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile.Caption = "همراه:"
        Me.Mobile.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile.Label_Size = 120
        Me.Mobile.Location = New System.Drawing.Point(413, 78)
        Me.Mobile.Max_Len = 50
        Me.Mobile.Name = "Mobile"
        Me.Mobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile.Size = New System.Drawing.Size(400, 36)
        Me.Mobile.TabIndex = 0
        Me.Mobile.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Mobile.Text_Size = 280
        Me.Mobile.Value = ""
        '
        'CustomerType
        '
        Me.CustomerType.BackColor = System.Drawing.Color.Empty
        Me.CustomerType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomerType.Caption = "نوع شخص:"
        Me.CustomerType.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CustomerType.IS_Validate = True
        Me.CustomerType.Items.AddRange(New Object() {"1 - حقیقی", "2 - حقوقی", "3 - مشارکت مدنی", "4- اتباع غیر ایرانی", "5- مصرف کننده نهایی"})
        Me.CustomerType.Label_Size = 120
        Me.CustomerType.Location = New System.Drawing.Point(6, 27)
        Me.CustomerType.Name = "CustomerType"
        Me.CustomerType.SelectedIndex = -1
        Me.CustomerType.Size = New System.Drawing.Size(400, 36)
        Me.CustomerType.TabIndex = 1
        Me.CustomerType.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.CustomerType.Text_Size = 280
        Me.CustomerType.Value = -1
        '
        'CustomerName
        '
        Me.CustomerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomerName.BackColor = System.Drawing.Color.Empty
        Me.CustomerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomerName.Caption = "نام:"
        Me.CustomerName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CustomerName.IS_Validate = True
        Me.CustomerName.Label_Size = 120
        Me.CustomerName.Location = New System.Drawing.Point(413, 27)
        Me.CustomerName.Max_Len = 50
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.CustomerName.Size = New System.Drawing.Size(400, 36)
        Me.CustomerName.TabIndex = 2
        Me.CustomerName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.CustomerName.Text_Size = 280
        Me.CustomerName.Validate_Visible = True
        Me.CustomerName.Value = ""
        '
        'Description
        '
        Me.Description.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Description.BackColor = System.Drawing.Color.Empty
        Me.Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Description.Caption = "توضیحات:"
        Me.Description.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Description.Label_Size = 120
        Me.Description.Location = New System.Drawing.Point(9, 347)
        Me.Description.Max_Len = 2000
        Me.Description.Name = "Description"
        Me.Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Description.Size = New System.Drawing.Size(807, 81)
        Me.Description.TabIndex = 11
        Me.Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Auto
        Me.Description.Text_Size = 687
        Me.Description.Value = ""
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(113, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 100
        Me.Code_Store.Location = New System.Drawing.Point(179, 23)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(350, 36)
        Me.Code_Store.TabIndex = 7
        Me.Code_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_Store
        Me.Code_Store.Text_Size = 234
        Me.Code_Store.Validate_Visible = True
        Me.Code_Store.Value = 0R
        '
        'Code_SF
        '
        Me.Code_SF.BackColor = System.Drawing.Color.Empty
        Me.Code_SF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SF.Caption = "کد مخاطب در نرم افزار دیگر:"
        Me.Code_SF.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SF.Label_Size = 207
        Me.Code_SF.Location = New System.Drawing.Point(419, 431)
        Me.Code_SF.Max_Len = 9
        Me.Code_SF.Name = "Code_SF"
        Me.Code_SF.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Code_SF.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_SF.Size = New System.Drawing.Size(400, 36)
        Me.Code_SF.TabIndex = 12
        Me.Code_SF.Text_Size = 193
        Me.Code_SF.Value = "0"
        '
        'Form_S_Customer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 588)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_Customer"
        Me.Text = "مشتریان"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As TaxBox.Checkbox
    Friend WithEvents CustomerName As ERP.Tools.UC_TextBox
    Friend WithEvents CustomerType As UC_ComboBox
    Friend WithEvents Mobile As ERP.Tools.UC_TextBox
    Friend WithEvents Code_S_City As UC_SH
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents PostalCode As ERP.Tools.UC_TextBox
    Friend WithEvents Shobe_CS As ERP.Tools.UC_TextBox
    Friend WithEvents NationalCode As ERP.Tools.UC_TextBox
    Friend WithEvents EconomicalNumber As ERP.Tools.UC_TextBox
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents ADD_Customer As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Store As Z_Store
    Friend WithEvents Code_SF As ERP.Tools.UC_TextBox
End Class
