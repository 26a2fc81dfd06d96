<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Faktor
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
        Me.Date_W_Create = New TaxBox.UC_Date_Time()
        Me.Date_W_Faktor = New TaxBox.UC_Date_Time()
        Me.Tax17 = New ERP.Tools.UC_TextBox()
        Me.GroupBox4 = New ERP.Tools.GroupBox()
        Me.cmd_CCheck = New TaxBox.Button()
        Me.CustomerType = New TaxBox.UC_ComboBox()
        Me.PeymanCode = New ERP.Tools.UC_TextBox()
        Me.CustomerName = New ERP.Tools.UC_TextBox()
        Me.NationalCode = New ERP.Tools.UC_TextBox()
        Me.EconomicalNumber = New ERP.Tools.UC_TextBox()
        Me.PostalCode = New ERP.Tools.UC_TextBox()
        Me.Shobe_CS = New ERP.Tools.UC_TextBox()
        Me.Passport = New ERP.Tools.UC_TextBox()
        Me.ParvazType = New TaxBox.UC_ComboBox()
        Me.PaymentType = New TaxBox.UC_ComboBox()
        Me.GRP_Arzi = New ERP.Tools.GroupBox()
        Me.GomrokDate = New TaxBox.UC_Date()
        Me.GomrokKotazh = New ERP.Tools.UC_TextBox()
        Me.GomrokCode = New ERP.Tools.UC_TextBox()
        Me.GomrokParvane = New ERP.Tools.UC_TextBox()
        Me.Olgo = New TaxBox.UC_ComboBox()
        Me.FaktorType = New TaxBox.UC_ComboBox()
        Me.Code_S_Customer = New TaxBox.UC_SH()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.SN_Factor = New ERP.Tools.UC_TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.SUM_tocv = New ERP.Tools.UC_TextBox()
        Me.SUM_torv = New ERP.Tools.UC_TextBox()
        Me.SUM_Vazn = New ERP.Tools.UC_TextBox()
        Me.SUM_End = New ERP.Tools.UC_TextBox()
        Me.SUM_TaxOther = New ERP.Tools.UC_TextBox()
        Me.SUM_TaxA = New ERP.Tools.UC_TextBox()
        Me.SUM_AfterDis = New ERP.Tools.UC_TextBox()
        Me.SUM_Dis = New ERP.Tools.UC_TextBox()
        Me.SUM_BeforeDis = New ERP.Tools.UC_TextBox()
        Me.CMD_Import_Excel = New TaxBox.Button()
        Me.Cmd_Add = New TaxBox.Button()
        Me.MSH = New TaxBox.UC_Grid()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Dpvb = New TaxBox.Checkbox()
        Me.SUM_Naghd_Tax = New ERP.Tools.UC_TextBox()
        Me.SUM_Naghd = New ERP.Tools.UC_TextBox()
        Me.SUM_Nesie = New ERP.Tools.UC_TextBox()
        Me.Code_Store = New TaxBox.Z_Store()
        Me.cmd_Send = New TaxBox.Button()
        Me.cmd_Inquiry = New TaxBox.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GRP_Arzi.SuspendLayout()
        Me.TabPage3.SuspendLayout()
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
        Me.GroupBox1.Controls.Add(Me.cmd_Inquiry)
        Me.GroupBox1.Controls.Add(Me.cmd_Send)
        Me.GroupBox1.Controls.Add(Me.Code_Store)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 638)
        Me.GroupBox1.Size = New System.Drawing.Size(906, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.Code_Store, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmd_Send, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmd_Inquiry, 0)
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
        Me.TabControl1.Size = New System.Drawing.Size(906, 632)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(898, 590)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مشخصات عمومی"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Date_W_Create)
        Me.GroupBox2.Controls.Add(Me.Date_W_Faktor)
        Me.GroupBox2.Controls.Add(Me.Tax17)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.ParvazType)
        Me.GroupBox2.Controls.Add(Me.PaymentType)
        Me.GroupBox2.Controls.Add(Me.GRP_Arzi)
        Me.GroupBox2.Controls.Add(Me.Olgo)
        Me.GroupBox2.Controls.Add(Me.FaktorType)
        Me.GroupBox2.Controls.Add(Me.Code_S_Customer)
        Me.GroupBox2.Controls.Add(Me.ShortDescription)
        Me.GroupBox2.Controls.Add(Me.SN_Factor)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(887, 578)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Date_W_Create
        '
        Me.Date_W_Create.BackColor = System.Drawing.SystemColors.Window
        Me.Date_W_Create.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_W_Create.Caption = "تاریخ:"
        Me.Date_W_Create.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_W_Create.Label_Size = 52
        Me.Date_W_Create.Location = New System.Drawing.Point(7, 73)
        Me.Date_W_Create.Miladi_Value = New Date(0)
        Me.Date_W_Create.Name = "Date_W_Create"
        Me.Date_W_Create.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Date_W_Create.Size = New System.Drawing.Size(416, 36)
        Me.Date_W_Create.TabIndex = 3
        Me.Date_W_Create.Text_Size = 364
        Me.Date_W_Create.Value = "/00/00-0:0"
        '
        'Date_W_Faktor
        '
        Me.Date_W_Faktor.BackColor = System.Drawing.SystemColors.Window
        Me.Date_W_Faktor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Date_W_Faktor.Caption = "تاریخ:"
        Me.Date_W_Faktor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Date_W_Faktor.Label_Size = 52
        Me.Date_W_Faktor.Location = New System.Drawing.Point(464, 73)
        Me.Date_W_Faktor.Miladi_Value = New Date(0)
        Me.Date_W_Faktor.Name = "Date_W_Faktor"
        Me.Date_W_Faktor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Date_W_Faktor.Size = New System.Drawing.Size(416, 36)
        Me.Date_W_Faktor.TabIndex = 2
        Me.Date_W_Faktor.Text_Size = 364
        Me.Date_W_Faktor.Value = "/00/00-0:0"
        '
        'Tax17
        '
        Me.Tax17.BackColor = System.Drawing.Color.Empty
        Me.Tax17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax17.Caption = "مالیات ماده 17:"
        Me.Tax17.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax17.Label_Size = 117
        Me.Tax17.Location = New System.Drawing.Point(7, 496)
        Me.Tax17.Max_Len = 15
        Me.Tax17.Name = "Tax17"
        Me.Tax17.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.Tax17.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax17.Size = New System.Drawing.Size(279, 36)
        Me.Tax17.TabIndex = 35
        Me.Tax17.Text_Size = 162
        Me.Tax17.Value = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmd_CCheck)
        Me.GroupBox4.Controls.Add(Me.CustomerType)
        Me.GroupBox4.Controls.Add(Me.PeymanCode)
        Me.GroupBox4.Controls.Add(Me.CustomerName)
        Me.GroupBox4.Controls.Add(Me.NationalCode)
        Me.GroupBox4.Controls.Add(Me.EconomicalNumber)
        Me.GroupBox4.Controls.Add(Me.PostalCode)
        Me.GroupBox4.Controls.Add(Me.Shobe_CS)
        Me.GroupBox4.Controls.Add(Me.Passport)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 157)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(887, 208)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "اطلاعات خریدار"
        '
        'cmd_CCheck
        '
        Me.cmd_CCheck.BackColor = System.Drawing.Color.Tomato
        Me.cmd_CCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_CCheck.Location = New System.Drawing.Point(459, 116)
        Me.cmd_CCheck.Name = "cmd_CCheck"
        Me.cmd_CCheck.Size = New System.Drawing.Size(74, 35)
        Me.cmd_CCheck.TabIndex = 20
        Me.cmd_CCheck.Text = "استعلام"
        Me.cmd_CCheck.UseVisualStyleBackColor = False
        '
        'CustomerType
        '
        Me.CustomerType.BackColor = System.Drawing.Color.Empty
        Me.CustomerType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomerType.Caption = "نوع شخص:"
        Me.CustomerType.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CustomerType.IS_Validate = True
        Me.CustomerType.Items.AddRange(New Object() {"1 - حقیقی", "2 - حقوقی", "3 - مشارکت مدنی", "4- اتباع غیر ایرانی", "5- مصرف کننده نهایی"})
        Me.CustomerType.Label_Size = 136
        Me.CustomerType.Location = New System.Drawing.Point(459, 30)
        Me.CustomerType.Name = "CustomerType"
        Me.CustomerType.SelectedIndex = -1
        Me.CustomerType.Size = New System.Drawing.Size(416, 36)
        Me.CustomerType.TabIndex = 15
        Me.CustomerType.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.CustomerType.Text_Size = 280
        Me.CustomerType.Value = -1
        '
        'PeymanCode
        '
        Me.PeymanCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PeymanCode.BackColor = System.Drawing.Color.Empty
        Me.PeymanCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PeymanCode.Caption = "شناسه یکتای قرارداد:"
        Me.PeymanCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PeymanCode.Label_Size = 154
        Me.PeymanCode.Location = New System.Drawing.Point(2, 160)
        Me.PeymanCode.Max_Len = 20
        Me.PeymanCode.Name = "PeymanCode"
        Me.PeymanCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PeymanCode.Size = New System.Drawing.Size(416, 36)
        Me.PeymanCode.TabIndex = 12
        Me.PeymanCode.Text_Size = 262
        Me.PeymanCode.Value = ""
        '
        'CustomerName
        '
        Me.CustomerName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CustomerName.BackColor = System.Drawing.Color.Empty
        Me.CustomerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CustomerName.Caption = "نام:"
        Me.CustomerName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CustomerName.Label_Size = 136
        Me.CustomerName.Location = New System.Drawing.Point(2, 30)
        Me.CustomerName.Max_Len = 50
        Me.CustomerName.Name = "CustomerName"
        Me.CustomerName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.CustomerName.Size = New System.Drawing.Size(416, 36)
        Me.CustomerName.TabIndex = 17
        Me.CustomerName.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.CustomerName.Text_Size = 280
        Me.CustomerName.Value = ""
        '
        'NationalCode
        '
        Me.NationalCode.BackColor = System.Drawing.Color.Empty
        Me.NationalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NationalCode.Caption = "کد ملی/شناسه ملی:"
        Me.NationalCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NationalCode.Label_Size = 136
        Me.NationalCode.Location = New System.Drawing.Point(459, 72)
        Me.NationalCode.Max_Len = 15
        Me.NationalCode.Name = "NationalCode"
        Me.NationalCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.NationalCode.Size = New System.Drawing.Size(416, 36)
        Me.NationalCode.TabIndex = 18
        Me.NationalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.NationalCode.Text_Size = 280
        Me.NationalCode.Value = ""
        '
        'EconomicalNumber
        '
        Me.EconomicalNumber.BackColor = System.Drawing.Color.Empty
        Me.EconomicalNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EconomicalNumber.Caption = "شناسه ملی:"
        Me.EconomicalNumber.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.EconomicalNumber.Label_Size = 95
        Me.EconomicalNumber.Location = New System.Drawing.Point(539, 116)
        Me.EconomicalNumber.Max_Len = 20
        Me.EconomicalNumber.Name = "EconomicalNumber"
        Me.EconomicalNumber.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.EconomicalNumber.Size = New System.Drawing.Size(336, 36)
        Me.EconomicalNumber.TabIndex = 19
        Me.EconomicalNumber.Text_Size = 241
        Me.EconomicalNumber.Value = ""
        '
        'PostalCode
        '
        Me.PostalCode.BackColor = System.Drawing.Color.Empty
        Me.PostalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PostalCode.Caption = "کد پستی:"
        Me.PostalCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PostalCode.Label_Size = 136
        Me.PostalCode.Location = New System.Drawing.Point(1, 74)
        Me.PostalCode.Max_Len = 15
        Me.PostalCode.Name = "PostalCode"
        Me.PostalCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PostalCode.Size = New System.Drawing.Size(416, 36)
        Me.PostalCode.TabIndex = 14
        Me.PostalCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.PostalCode.Text_Size = 280
        Me.PostalCode.Value = ""
        '
        'Shobe_CS
        '
        Me.Shobe_CS.BackColor = System.Drawing.Color.Empty
        Me.Shobe_CS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Shobe_CS.Caption = "کد شعبه خریدار:"
        Me.Shobe_CS.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Shobe_CS.Label_Size = 136
        Me.Shobe_CS.Location = New System.Drawing.Point(2, 116)
        Me.Shobe_CS.Max_Len = 10
        Me.Shobe_CS.Name = "Shobe_CS"
        Me.Shobe_CS.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Shobe_CS.Size = New System.Drawing.Size(416, 36)
        Me.Shobe_CS.TabIndex = 16
        Me.Shobe_CS.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.Shobe_CS.Text_Size = 280
        Me.Shobe_CS.Value = ""
        '
        'Passport
        '
        Me.Passport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Passport.BackColor = System.Drawing.Color.Empty
        Me.Passport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Passport.Caption = "شماره گذرنامه خریدار:"
        Me.Passport.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Passport.Label_Size = 167
        Me.Passport.Location = New System.Drawing.Point(459, 160)
        Me.Passport.Max_Len = 20
        Me.Passport.Name = "Passport"
        Me.Passport.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Passport.Size = New System.Drawing.Size(416, 36)
        Me.Passport.TabIndex = 12
        Me.Passport.Text_Size = 249
        Me.Passport.Value = ""
        '
        'ParvazType
        '
        Me.ParvazType.BackColor = System.Drawing.Color.Empty
        Me.ParvazType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ParvazType.Caption = "نوع پرواز:"
        Me.ParvazType.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ParvazType.IS_Validate = True
        Me.ParvazType.Items.AddRange(New Object() {"1 - داخلی", "2 - خارجی"})
        Me.ParvazType.Label_Size = 81
        Me.ParvazType.Location = New System.Drawing.Point(292, 496)
        Me.ParvazType.Name = "ParvazType"
        Me.ParvazType.SelectedIndex = -1
        Me.ParvazType.Size = New System.Drawing.Size(257, 36)
        Me.ParvazType.TabIndex = 10
        Me.ParvazType.Text_Size = 176
        Me.ParvazType.Value = -1
        '
        'PaymentType
        '
        Me.PaymentType.BackColor = System.Drawing.Color.Empty
        Me.PaymentType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentType.Caption = "روش تسویه:"
        Me.PaymentType.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentType.IS_Validate = True
        Me.PaymentType.Items.AddRange(New Object() {"1 - نقد", "2 - نسیه", "3 - نقد/نسیه"})
        Me.PaymentType.Label_Size = 101
        Me.PaymentType.Location = New System.Drawing.Point(555, 496)
        Me.PaymentType.Name = "PaymentType"
        Me.PaymentType.SelectedIndex = -1
        Me.PaymentType.Size = New System.Drawing.Size(325, 36)
        Me.PaymentType.TabIndex = 15
        Me.PaymentType.Text_Size = 224
        Me.PaymentType.Value = -1
        '
        'GRP_Arzi
        '
        Me.GRP_Arzi.Controls.Add(Me.GomrokDate)
        Me.GRP_Arzi.Controls.Add(Me.GomrokKotazh)
        Me.GRP_Arzi.Controls.Add(Me.GomrokCode)
        Me.GRP_Arzi.Controls.Add(Me.GomrokParvane)
        Me.GRP_Arzi.Location = New System.Drawing.Point(0, 370)
        Me.GRP_Arzi.Name = "GRP_Arzi"
        Me.GRP_Arzi.Size = New System.Drawing.Size(887, 120)
        Me.GRP_Arzi.TabIndex = 13
        Me.GRP_Arzi.TabStop = False
        Me.GRP_Arzi.Text = "اطلاعات گمرکی"
        Me.GRP_Arzi.Visible = False
        '
        'GomrokDate
        '
        Me.GomrokDate.BackColor = System.Drawing.SystemColors.Window
        Me.GomrokDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GomrokDate.Caption = "تاریخ کوتاژ:"
        Me.GomrokDate.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GomrokDate.IS_Validate = True
        Me.GomrokDate.Label_Size = 86
        Me.GomrokDate.Location = New System.Drawing.Point(7, 78)
        Me.GomrokDate.Miladi_Value = New Date(0)
        Me.GomrokDate.Name = "GomrokDate"
        Me.GomrokDate.Size = New System.Drawing.Size(416, 36)
        Me.GomrokDate.TabIndex = 3
        Me.GomrokDate.Text_Size = 330
        Me.GomrokDate.Value = ""
        '
        'GomrokKotazh
        '
        Me.GomrokKotazh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GomrokKotazh.BackColor = System.Drawing.Color.Empty
        Me.GomrokKotazh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GomrokKotazh.Caption = "شماره کوتاژ گمرکی:"
        Me.GomrokKotazh.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GomrokKotazh.Label_Size = 146
        Me.GomrokKotazh.Location = New System.Drawing.Point(464, 78)
        Me.GomrokKotazh.Max_Len = 20
        Me.GomrokKotazh.Name = "GomrokKotazh"
        Me.GomrokKotazh.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GomrokKotazh.Size = New System.Drawing.Size(416, 36)
        Me.GomrokKotazh.TabIndex = 2
        Me.GomrokKotazh.Text_Size = 270
        Me.GomrokKotazh.Value = ""
        '
        'GomrokCode
        '
        Me.GomrokCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GomrokCode.BackColor = System.Drawing.Color.Empty
        Me.GomrokCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GomrokCode.Caption = "کد گمرک محل اظهر:"
        Me.GomrokCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GomrokCode.Label_Size = 155
        Me.GomrokCode.Location = New System.Drawing.Point(7, 29)
        Me.GomrokCode.Max_Len = 20
        Me.GomrokCode.Name = "GomrokCode"
        Me.GomrokCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GomrokCode.Size = New System.Drawing.Size(416, 36)
        Me.GomrokCode.TabIndex = 1
        Me.GomrokCode.Text_Size = 261
        Me.GomrokCode.Value = ""
        '
        'GomrokParvane
        '
        Me.GomrokParvane.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GomrokParvane.BackColor = System.Drawing.Color.Empty
        Me.GomrokParvane.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GomrokParvane.Caption = "شماره پروانه گمرکی:"
        Me.GomrokParvane.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GomrokParvane.Label_Size = 153
        Me.GomrokParvane.Location = New System.Drawing.Point(465, 29)
        Me.GomrokParvane.Max_Len = 20
        Me.GomrokParvane.Name = "GomrokParvane"
        Me.GomrokParvane.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GomrokParvane.Size = New System.Drawing.Size(416, 36)
        Me.GomrokParvane.TabIndex = 0
        Me.GomrokParvane.Text_Size = 263
        Me.GomrokParvane.Value = ""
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
        Me.Olgo.Location = New System.Drawing.Point(7, 115)
        Me.Olgo.Name = "Olgo"
        Me.Olgo.SelectedIndex = -1
        Me.Olgo.Size = New System.Drawing.Size(416, 36)
        Me.Olgo.TabIndex = 5
        Me.Olgo.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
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
        Me.FaktorType.Location = New System.Drawing.Point(7, 31)
        Me.FaktorType.Name = "FaktorType"
        Me.FaktorType.SelectedIndex = -1
        Me.FaktorType.Size = New System.Drawing.Size(416, 36)
        Me.FaktorType.TabIndex = 1
        Me.FaktorType.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.FaktorType.Text_Size = 280
        Me.FaktorType.Value = -1
        '
        'Code_S_Customer
        '
        Me.Code_S_Customer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_S_Customer.Caption = "خریدار:"
        Me.Code_S_Customer.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_S_Customer.Label_Size = 110
        Me.Code_S_Customer.Location = New System.Drawing.Point(464, 115)
        Me.Code_S_Customer.Name = "Code_S_Customer"
        Me.Code_S_Customer.Size = New System.Drawing.Size(416, 36)
        Me.Code_S_Customer.TabIndex = 4
        Me.Code_S_Customer.Table_Type = CType(106, TaxBox.Z_Models.MVC_Classes.Table_Type)
        Me.Code_S_Customer.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.Code_S_Customer.Text_Size = 272
        Me.Code_S_Customer.Value = 0R
        '
        'ShortDescription
        '
        Me.ShortDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 110
        Me.ShortDescription.Location = New System.Drawing.Point(7, 538)
        Me.ShortDescription.Max_Len = 50
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(874, 37)
        Me.ShortDescription.TabIndex = 6
        Me.ShortDescription.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Regular
        Me.ShortDescription.Text_Size = 764
        Me.ShortDescription.Value = ""
        '
        'SN_Factor
        '
        Me.SN_Factor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SN_Factor.BackColor = System.Drawing.Color.Empty
        Me.SN_Factor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SN_Factor.Caption = "سریال صورتحساب:"
        Me.SN_Factor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SN_Factor.Label_Size = 144
        Me.SN_Factor.Location = New System.Drawing.Point(465, 31)
        Me.SN_Factor.Max_Len = 100
        Me.SN_Factor.Name = "SN_Factor"
        Me.SN_Factor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SN_Factor.Size = New System.Drawing.Size(416, 36)
        Me.SN_Factor.TabIndex = 0
        Me.SN_Factor.Text_Size = 272
        Me.SN_Factor.Value = ""
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.SUM_tocv)
        Me.TabPage3.Controls.Add(Me.SUM_torv)
        Me.TabPage3.Controls.Add(Me.SUM_Vazn)
        Me.TabPage3.Controls.Add(Me.SUM_End)
        Me.TabPage3.Controls.Add(Me.SUM_TaxOther)
        Me.TabPage3.Controls.Add(Me.SUM_TaxA)
        Me.TabPage3.Controls.Add(Me.SUM_AfterDis)
        Me.TabPage3.Controls.Add(Me.SUM_Dis)
        Me.TabPage3.Controls.Add(Me.SUM_BeforeDis)
        Me.TabPage3.Controls.Add(Me.CMD_Import_Excel)
        Me.TabPage3.Controls.Add(Me.Cmd_Add)
        Me.TabPage3.Controls.Add(Me.MSH)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(898, 590)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "اقلام کالا"
        '
        'SUM_tocv
        '
        Me.SUM_tocv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_tocv.BackColor = System.Drawing.Color.Empty
        Me.SUM_tocv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_tocv.Caption = "مجموع ارزش ارزی:"
        Me.SUM_tocv.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_tocv.Label_Size = 139
        Me.SUM_tocv.Location = New System.Drawing.Point(6, 541)
        Me.SUM_tocv.Max_Len = 15
        Me.SUM_tocv.Name = "SUM_tocv"
        Me.SUM_tocv.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_tocv.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_tocv.Size = New System.Drawing.Size(313, 36)
        Me.SUM_tocv.TabIndex = 38
        Me.SUM_tocv.Text_Size = 174
        Me.SUM_tocv.Value = "0"
        Me.SUM_tocv.Z_ReadOnly = True
        '
        'SUM_torv
        '
        Me.SUM_torv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_torv.BackColor = System.Drawing.Color.Empty
        Me.SUM_torv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_torv.Caption = "مجموع ارزش ریالی:"
        Me.SUM_torv.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_torv.Label_Size = 141
        Me.SUM_torv.Location = New System.Drawing.Point(323, 541)
        Me.SUM_torv.Max_Len = 15
        Me.SUM_torv.Name = "SUM_torv"
        Me.SUM_torv.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_torv.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_torv.Size = New System.Drawing.Size(241, 36)
        Me.SUM_torv.TabIndex = 37
        Me.SUM_torv.Text_Size = 100
        Me.SUM_torv.Value = "0"
        Me.SUM_torv.Z_ReadOnly = True
        '
        'SUM_Vazn
        '
        Me.SUM_Vazn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_Vazn.BackColor = System.Drawing.Color.Empty
        Me.SUM_Vazn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Vazn.Caption = "مجموع وزن خالص:"
        Me.SUM_Vazn.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Vazn.Label_Size = 136
        Me.SUM_Vazn.Location = New System.Drawing.Point(568, 541)
        Me.SUM_Vazn.Max_Len = 15
        Me.SUM_Vazn.Name = "SUM_Vazn"
        Me.SUM_Vazn.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_Vazn.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Vazn.Size = New System.Drawing.Size(324, 36)
        Me.SUM_Vazn.TabIndex = 36
        Me.SUM_Vazn.Text_Size = 188
        Me.SUM_Vazn.Value = "0"
        Me.SUM_Vazn.Z_ReadOnly = True
        '
        'SUM_End
        '
        Me.SUM_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_End.BackColor = System.Drawing.Color.Empty
        Me.SUM_End.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_End.Caption = "مجموع صورتحساب:"
        Me.SUM_End.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_End.Label_Size = 146
        Me.SUM_End.Location = New System.Drawing.Point(6, 499)
        Me.SUM_End.Max_Len = 15
        Me.SUM_End.Name = "SUM_End"
        Me.SUM_End.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_End.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_End.Size = New System.Drawing.Size(313, 36)
        Me.SUM_End.TabIndex = 35
        Me.SUM_End.Text_Size = 167
        Me.SUM_End.Value = "0"
        Me.SUM_End.Z_ReadOnly = True
        '
        'SUM_TaxOther
        '
        Me.SUM_TaxOther.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_TaxOther.BackColor = System.Drawing.Color.Empty
        Me.SUM_TaxOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_TaxOther.Caption = "مجموع سایر عوارض:"
        Me.SUM_TaxOther.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_TaxOther.Label_Size = 148
        Me.SUM_TaxOther.Location = New System.Drawing.Point(323, 499)
        Me.SUM_TaxOther.Max_Len = 15
        Me.SUM_TaxOther.Name = "SUM_TaxOther"
        Me.SUM_TaxOther.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_TaxOther.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_TaxOther.Size = New System.Drawing.Size(241, 36)
        Me.SUM_TaxOther.TabIndex = 34
        Me.SUM_TaxOther.Text_Size = 93
        Me.SUM_TaxOther.Value = "0"
        '
        'SUM_TaxA
        '
        Me.SUM_TaxA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_TaxA.BackColor = System.Drawing.Color.Empty
        Me.SUM_TaxA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_TaxA.Caption = "مجموع مالیات ارزش افزوده:"
        Me.SUM_TaxA.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_TaxA.Label_Size = 196
        Me.SUM_TaxA.Location = New System.Drawing.Point(568, 499)
        Me.SUM_TaxA.Max_Len = 15
        Me.SUM_TaxA.Name = "SUM_TaxA"
        Me.SUM_TaxA.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_TaxA.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_TaxA.Size = New System.Drawing.Size(324, 36)
        Me.SUM_TaxA.TabIndex = 33
        Me.SUM_TaxA.Text_Size = 128
        Me.SUM_TaxA.Value = "0"
        Me.SUM_TaxA.Z_ReadOnly = True
        '
        'SUM_AfterDis
        '
        Me.SUM_AfterDis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_AfterDis.BackColor = System.Drawing.Color.Empty
        Me.SUM_AfterDis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_AfterDis.Caption = "مجموع مبلغ بعد از تخفیف:"
        Me.SUM_AfterDis.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_AfterDis.Label_Size = 182
        Me.SUM_AfterDis.Location = New System.Drawing.Point(6, 457)
        Me.SUM_AfterDis.Max_Len = 15
        Me.SUM_AfterDis.Name = "SUM_AfterDis"
        Me.SUM_AfterDis.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_AfterDis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_AfterDis.Size = New System.Drawing.Size(313, 36)
        Me.SUM_AfterDis.TabIndex = 32
        Me.SUM_AfterDis.Text_Size = 131
        Me.SUM_AfterDis.Value = "0"
        Me.SUM_AfterDis.Z_ReadOnly = True
        '
        'SUM_Dis
        '
        Me.SUM_Dis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_Dis.BackColor = System.Drawing.Color.Empty
        Me.SUM_Dis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Dis.Caption = "مبلغ تخفیفات:"
        Me.SUM_Dis.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Dis.Label_Size = 109
        Me.SUM_Dis.Location = New System.Drawing.Point(323, 457)
        Me.SUM_Dis.Max_Len = 15
        Me.SUM_Dis.Name = "SUM_Dis"
        Me.SUM_Dis.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_Dis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Dis.Size = New System.Drawing.Size(241, 36)
        Me.SUM_Dis.TabIndex = 31
        Me.SUM_Dis.Text_Size = 132
        Me.SUM_Dis.Value = "0"
        '
        'SUM_BeforeDis
        '
        Me.SUM_BeforeDis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SUM_BeforeDis.BackColor = System.Drawing.Color.Empty
        Me.SUM_BeforeDis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_BeforeDis.Caption = "مجموع مبلغ قبل از تخفیف:"
        Me.SUM_BeforeDis.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_BeforeDis.Label_Size = 182
        Me.SUM_BeforeDis.Location = New System.Drawing.Point(568, 457)
        Me.SUM_BeforeDis.Max_Len = 15
        Me.SUM_BeforeDis.Name = "SUM_BeforeDis"
        Me.SUM_BeforeDis.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_BeforeDis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_BeforeDis.Size = New System.Drawing.Size(324, 36)
        Me.SUM_BeforeDis.TabIndex = 30
        Me.SUM_BeforeDis.Text_Size = 142
        Me.SUM_BeforeDis.Value = "0"
        Me.SUM_BeforeDis.Z_ReadOnly = True
        '
        'CMD_Import_Excel
        '
        Me.CMD_Import_Excel.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Import_Excel.BackgroundImage = My.Resources.Resources.Excel
        Me.CMD_Import_Excel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CMD_Import_Excel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Import_Excel.Location = New System.Drawing.Point(6, 6)
        Me.CMD_Import_Excel.Name = "CMD_Import_Excel"
        Me.CMD_Import_Excel.Size = New System.Drawing.Size(36, 36)
        Me.CMD_Import_Excel.TabIndex = 23
        Me.CMD_Import_Excel.UseVisualStyleBackColor = False
        '
        'Cmd_Add
        '
        Me.Cmd_Add.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Add.Location = New System.Drawing.Point(754, 6)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(138, 36)
        Me.Cmd_Add.TabIndex = 9
        Me.Cmd_Add.Text = "جدید"
        Me.Cmd_Add.UseVisualStyleBackColor = False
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
        Me.MSH.Location = New System.Drawing.Point(6, 48)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(887, 403)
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
        Me.TabPage2.Controls.Add(Me.Dpvb)
        Me.TabPage2.Controls.Add(Me.SUM_Naghd_Tax)
        Me.TabPage2.Controls.Add(Me.SUM_Naghd)
        Me.TabPage2.Controls.Add(Me.SUM_Nesie)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(898, 590)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "پرداخت/تسویه"
        '
        'Dpvb
        '
        Me.Dpvb.AutoSize = True
        Me.Dpvb.Location = New System.Drawing.Point(586, 63)
        Me.Dpvb.Name = "Dpvb"
        Me.Dpvb.Size = New System.Drawing.Size(307, 33)
        Me.Dpvb.TabIndex = 35
        Me.Dpvb.Text = "عدم پرداخت مالیات بر ارزش افزوده خریدار"
        Me.Dpvb.UseVisualStyleBackColor = True
        Me.Dpvb.Value = 0
        '
        'SUM_Naghd_Tax
        '
        Me.SUM_Naghd_Tax.BackColor = System.Drawing.Color.Empty
        Me.SUM_Naghd_Tax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Naghd_Tax.Caption = "مجموع سهم مالیات از پرداخت:"
        Me.SUM_Naghd_Tax.Caption_Color = System.Drawing.Color.Maroon
        Me.SUM_Naghd_Tax.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Naghd_Tax.ForeColor = System.Drawing.Color.Maroon
        Me.SUM_Naghd_Tax.Label_Size = 212
        Me.SUM_Naghd_Tax.Location = New System.Drawing.Point(286, 16)
        Me.SUM_Naghd_Tax.Max_Len = 15
        Me.SUM_Naghd_Tax.Name = "SUM_Naghd_Tax"
        Me.SUM_Naghd_Tax.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_Naghd_Tax.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Naghd_Tax.Size = New System.Drawing.Size(324, 36)
        Me.SUM_Naghd_Tax.TabIndex = 34
        Me.SUM_Naghd_Tax.Text_Size = 112
        Me.SUM_Naghd_Tax.Value = "0"
        Me.SUM_Naghd_Tax.Z_ReadOnly = True
        '
        'SUM_Naghd
        '
        Me.SUM_Naghd.BackColor = System.Drawing.Color.Empty
        Me.SUM_Naghd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Naghd.Caption = "مبلغ پرداخت نقدی:"
        Me.SUM_Naghd.Caption_Color = System.Drawing.Color.Maroon
        Me.SUM_Naghd.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Naghd.ForeColor = System.Drawing.Color.Maroon
        Me.SUM_Naghd.Label_Size = 145
        Me.SUM_Naghd.Location = New System.Drawing.Point(616, 16)
        Me.SUM_Naghd.Max_Len = 15
        Me.SUM_Naghd.Name = "SUM_Naghd"
        Me.SUM_Naghd.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_Naghd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Naghd.Size = New System.Drawing.Size(279, 36)
        Me.SUM_Naghd.TabIndex = 32
        Me.SUM_Naghd.Text_Size = 134
        Me.SUM_Naghd.Value = "0"
        '
        'SUM_Nesie
        '
        Me.SUM_Nesie.BackColor = System.Drawing.Color.Empty
        Me.SUM_Nesie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Nesie.Caption = "مبلغ پرداخت نسیه:"
        Me.SUM_Nesie.Caption_Color = System.Drawing.Color.Maroon
        Me.SUM_Nesie.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Nesie.ForeColor = System.Drawing.Color.Maroon
        Me.SUM_Nesie.Label_Size = 142
        Me.SUM_Nesie.Location = New System.Drawing.Point(5, 16)
        Me.SUM_Nesie.Max_Len = 15
        Me.SUM_Nesie.Name = "SUM_Nesie"
        Me.SUM_Nesie.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Money
        Me.SUM_Nesie.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Nesie.Size = New System.Drawing.Size(274, 36)
        Me.SUM_Nesie.TabIndex = 33
        Me.SUM_Nesie.Text_Size = 132
        Me.SUM_Nesie.Value = "0"
        Me.SUM_Nesie.Z_ReadOnly = True
        '
        'Code_Store
        '
        Me.Code_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Store.Caption = "شعبه:"
        Me.Code_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Store.IS_Validate = True
        Me.Code_Store.Label_Size = 50
        Me.Code_Store.Location = New System.Drawing.Point(248, 23)
        Me.Code_Store.Name = "Code_Store"
        Me.Code_Store.Size = New System.Drawing.Size(354, 36)
        Me.Code_Store.TabIndex = 10
        Me.Code_Store.Table_Type = CType(101, TaxBox.Z_Models.MVC_Classes.Table_Type)
        Me.Code_Store.Text_Size = 259
        Me.Code_Store.Validate_Visible = True
        Me.Code_Store.Value = 0R
        '
        'cmd_Send
        '
        Me.cmd_Send.BackColor = System.Drawing.Color.Tomato
        Me.cmd_Send.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Send.Location = New System.Drawing.Point(113, 24)
        Me.cmd_Send.Name = "cmd_Send"
        Me.cmd_Send.Size = New System.Drawing.Size(129, 35)
        Me.cmd_Send.TabIndex = 11
        Me.cmd_Send.Text = "ارسال به دارایی"
        Me.cmd_Send.UseVisualStyleBackColor = False
        '
        'cmd_Inquiry
        '
        Me.cmd_Inquiry.BackColor = System.Drawing.Color.Gold
        Me.cmd_Inquiry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Inquiry.Location = New System.Drawing.Point(113, 24)
        Me.cmd_Inquiry.Name = "cmd_Inquiry"
        Me.cmd_Inquiry.Size = New System.Drawing.Size(129, 35)
        Me.cmd_Inquiry.TabIndex = 12
        Me.cmd_Inquiry.Text = "استعلام"
        Me.cmd_Inquiry.UseVisualStyleBackColor = False
        '
        'Form_W_Faktor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 709)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_W_Faktor"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GRP_Arzi.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Code_S_Customer As TaxBox.UC_SH
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents MSH As TaxBox.UC_Grid
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FaktorType As TaxBox.UC_ComboBox
    Friend WithEvents Olgo As TaxBox.UC_ComboBox
    Friend WithEvents Code_Store As TaxBox.Z_Store
    Friend WithEvents ParvazType As TaxBox.UC_ComboBox
    Friend WithEvents Passport As ERP.Tools.UC_TextBox
    Friend WithEvents GRP_Arzi As ERP.Tools.GroupBox
    Friend WithEvents GomrokParvane As ERP.Tools.UC_TextBox
    Friend WithEvents GomrokCode As ERP.Tools.UC_TextBox
    Friend WithEvents PeymanCode As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentType As TaxBox.UC_ComboBox
    Friend WithEvents GroupBox4 As ERP.Tools.GroupBox
    Friend WithEvents CustomerType As TaxBox.UC_ComboBox
    Friend WithEvents CustomerName As ERP.Tools.UC_TextBox
    Friend WithEvents NationalCode As ERP.Tools.UC_TextBox
    Friend WithEvents EconomicalNumber As ERP.Tools.UC_TextBox
    Friend WithEvents PostalCode As ERP.Tools.UC_TextBox
    Friend WithEvents Shobe_CS As ERP.Tools.UC_TextBox
    Friend WithEvents Cmd_Add As TaxBox.Button
    Friend WithEvents CMD_Import_Excel As TaxBox.Button
    Friend WithEvents SUM_BeforeDis As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_Dis As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_AfterDis As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_End As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_TaxOther As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_TaxA As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SUM_Nesie As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_Naghd As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_Naghd_Tax As ERP.Tools.UC_TextBox
    Friend WithEvents Tax17 As ERP.Tools.UC_TextBox
    Friend WithEvents SN_Factor As ERP.Tools.UC_TextBox
    Friend WithEvents cmd_Send As TaxBox.Button
    Friend WithEvents cmd_CCheck As TaxBox.Button
    Friend WithEvents GomrokKotazh As ERP.Tools.UC_TextBox
    Friend WithEvents GomrokDate As TaxBox.UC_Date
    Friend WithEvents SUM_tocv As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_torv As ERP.Tools.UC_TextBox
    Friend WithEvents SUM_Vazn As ERP.Tools.UC_TextBox
    Friend WithEvents Date_W_Faktor As TaxBox.UC_Date_Time
    Friend WithEvents Date_W_Create As TaxBox.UC_Date_Time
    Friend WithEvents Dpvb As TaxBox.Checkbox
    Friend WithEvents cmd_Inquiry As TaxBox.Button
End Class
