<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_Store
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
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Sarresid_DBName = New ERP.Tools.UC_TextBox()
        Me.Code_Shobe = New ERP.Tools.UC_TextBox()
        Me.Code_Eghtesadi = New ERP.Tools.UC_TextBox()
        Me.Name_Store = New ERP.Tools.UC_TextBox()
        Me.Code_Posti = New ERP.Tools.UC_TextBox()
        Me.Code_Meli = New ERP.Tools.UC_TextBox()
        Me.Picture_Cate = New ERP.Tools.UC_Pic()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.ADD_Store = New ERP.Tools.UC_TextBox()
        Me.Code_S_City = New TaxBox.UC_SH()
        Me.Fax_Store = New ERP.Tools.UC_TextBox()
        Me.Tel2_Store = New ERP.Tools.UC_TextBox()
        Me.Tel1_Store = New ERP.Tools.UC_TextBox()
        Me.Mobile_Store = New ERP.Tools.UC_TextBox()
        Me.Name_Rais = New ERP.Tools.UC_TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cmd_CCheck = New System.Windows.Forms.Button()
        Me.TaxServerURL = New ERP.Tools.UC_TextBox()
        Me.cmd_Open = New System.Windows.Forms.Button()
        Me.TaxID = New ERP.Tools.UC_TextBox()
        Me.PrivateKey = New ERP.Tools.UC_TextBox()
        Me.Status = New ERP.Tools.Checkbox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(689, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 471)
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
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 465)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.ShortDescription)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Picture_Cate)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 423)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مشخصات عمومی شعبه"
        '
        'ShortDescription
        '
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات کوتاه:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 121
        Me.ShortDescription.Location = New System.Drawing.Point(329, 206)
        Me.ShortDescription.Max_Len = 1000
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(490, 209)
        Me.ShortDescription.TabIndex = 1
        Me.ShortDescription.Text_Size = 369
        Me.ShortDescription.Value = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Sarresid_DBName)
        Me.GroupBox2.Controls.Add(Me.Code_Shobe)
        Me.GroupBox2.Controls.Add(Me.Code_Eghtesadi)
        Me.GroupBox2.Controls.Add(Me.Name_Store)
        Me.GroupBox2.Controls.Add(Me.Code_Posti)
        Me.GroupBox2.Controls.Add(Me.Code_Meli)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 194)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Sarresid_DBName
        '
        Me.Sarresid_DBName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Sarresid_DBName.BackColor = System.Drawing.Color.Empty
        Me.Sarresid_DBName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sarresid_DBName.Caption = "نام دیتابیس نرم افزار سررسید اشاره:"
        Me.Sarresid_DBName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Sarresid_DBName.Label_Size = 253
        Me.Sarresid_DBName.Location = New System.Drawing.Point(7, 153)
        Me.Sarresid_DBName.Max_Len = 100
        Me.Sarresid_DBName.Name = "Sarresid_DBName"
        Me.Sarresid_DBName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Sarresid_DBName.Size = New System.Drawing.Size(801, 36)
        Me.Sarresid_DBName.TabIndex = 10
        Me.Sarresid_DBName.Text_Size = 548
        Me.Sarresid_DBName.Value = ""
        '
        'Code_Shobe
        '
        Me.Code_Shobe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_Shobe.BackColor = System.Drawing.Color.Empty
        Me.Code_Shobe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Shobe.Caption = "کد شعبه:"
        Me.Code_Shobe.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Shobe.Label_Size = 100
        Me.Code_Shobe.Location = New System.Drawing.Point(6, 110)
        Me.Code_Shobe.Max_Len = 6
        Me.Code_Shobe.Name = "Code_Shobe"
        Me.Code_Shobe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Shobe.Size = New System.Drawing.Size(400, 36)
        Me.Code_Shobe.TabIndex = 9
        Me.Code_Shobe.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Code_Shobe.Text_Size = 300
        Me.Code_Shobe.Value = "0"
        '
        'Code_Eghtesadi
        '
        Me.Code_Eghtesadi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_Eghtesadi.BackColor = System.Drawing.Color.Empty
        Me.Code_Eghtesadi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Eghtesadi.Caption = "کد اقتصادی:"
        Me.Code_Eghtesadi.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Eghtesadi.IS_Validate = True
        Me.Code_Eghtesadi.Label_Size = 100
        Me.Code_Eghtesadi.Location = New System.Drawing.Point(407, 110)
        Me.Code_Eghtesadi.Max_Len = 15
        Me.Code_Eghtesadi.Name = "Code_Eghtesadi"
        Me.Code_Eghtesadi.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Code_Eghtesadi.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Eghtesadi.Size = New System.Drawing.Size(400, 36)
        Me.Code_Eghtesadi.TabIndex = 7
        Me.Code_Eghtesadi.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Code_Eghtesadi.Text_Size = 300
        Me.Code_Eghtesadi.Validate_Visible = True
        Me.Code_Eghtesadi.Value = "0"
        '
        'Name_Store
        '
        Me.Name_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_Store.BackColor = System.Drawing.Color.Empty
        Me.Name_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Store.Caption = "نام شعبه:"
        Me.Name_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Store.IS_Validate = True
        Me.Name_Store.Label_Size = 160
        Me.Name_Store.Location = New System.Drawing.Point(6, 26)
        Me.Name_Store.Max_Len = 100
        Me.Name_Store.Name = "Name_Store"
        Me.Name_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Store.Size = New System.Drawing.Size(801, 36)
        Me.Name_Store.TabIndex = 0
        Me.Name_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Name_Store.Text_Size = 641
        Me.Name_Store.Validate_Visible = True
        Me.Name_Store.Value = ""
        '
        'Code_Posti
        '
        Me.Code_Posti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_Posti.BackColor = System.Drawing.Color.Empty
        Me.Code_Posti.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Posti.Caption = "کد پستی:"
        Me.Code_Posti.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Posti.IS_Validate = True
        Me.Code_Posti.Label_Size = 100
        Me.Code_Posti.Location = New System.Drawing.Point(407, 68)
        Me.Code_Posti.Max_Len = 15
        Me.Code_Posti.Name = "Code_Posti"
        Me.Code_Posti.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Code_Posti.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Posti.Size = New System.Drawing.Size(400, 36)
        Me.Code_Posti.TabIndex = 5
        Me.Code_Posti.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Code_Posti.Text_Size = 300
        Me.Code_Posti.Validate_Visible = True
        Me.Code_Posti.Value = "0"
        '
        'Code_Meli
        '
        Me.Code_Meli.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Code_Meli.BackColor = System.Drawing.Color.Empty
        Me.Code_Meli.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Meli.Caption = "کد ملی:"
        Me.Code_Meli.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Meli.IS_Validate = True
        Me.Code_Meli.Label_Size = 100
        Me.Code_Meli.Location = New System.Drawing.Point(5, 68)
        Me.Code_Meli.Max_Len = 15
        Me.Code_Meli.Name = "Code_Meli"
        Me.Code_Meli.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Number
        Me.Code_Meli.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Meli.Size = New System.Drawing.Size(400, 36)
        Me.Code_Meli.TabIndex = 6
        Me.Code_Meli.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Code_Meli.Text_Size = 300
        Me.Code_Meli.Validate_Visible = True
        Me.Code_Meli.Value = "0"
        '
        'Picture_Cate
        '
        Me.Picture_Cate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture_Cate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.Picture_Cate.Image = Nothing
        Me.Picture_Cate.Location = New System.Drawing.Point(6, 206)
        Me.Picture_Cate.Name = "Picture_Cate"
        Me.Picture_Cate.Scan_Visible = True
        Me.Picture_Cate.Size = New System.Drawing.Size(317, 210)
        Me.Picture_Cate.TabIndex = 7
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 38)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(825, 423)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "آدرس و تلفن"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.ADD_Store)
        Me.GroupBox3.Controls.Add(Me.Code_S_City)
        Me.GroupBox3.Controls.Add(Me.Fax_Store)
        Me.GroupBox3.Controls.Add(Me.Tel2_Store)
        Me.GroupBox3.Controls.Add(Me.Tel1_Store)
        Me.GroupBox3.Controls.Add(Me.Mobile_Store)
        Me.GroupBox3.Controls.Add(Me.Name_Rais)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(814, 302)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'ADD_Store
        '
        Me.ADD_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ADD_Store.BackColor = System.Drawing.Color.Empty
        Me.ADD_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ADD_Store.Caption = "آدرس:"
        Me.ADD_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ADD_Store.Label_Size = 100
        Me.ADD_Store.Location = New System.Drawing.Point(6, 191)
        Me.ADD_Store.Max_Len = 150
        Me.ADD_Store.Name = "ADD_Store"
        Me.ADD_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ADD_Store.Size = New System.Drawing.Size(802, 36)
        Me.ADD_Store.TabIndex = 8
        Me.ADD_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.ADD_Store.Text_Size = 702
        Me.ADD_Store.Value = ""
        '
        'Code_S_City
        '
        Me.Code_S_City.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_S_City.Caption = "شهر:"
        Me.Code_S_City.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_S_City.Label_Size = 160
        Me.Code_S_City.Location = New System.Drawing.Point(408, 149)
        Me.Code_S_City.Name = "Code_S_City"
        Me.Code_S_City.Size = New System.Drawing.Size(400, 36)
        Me.Code_S_City.TabIndex = 3
        Me.Code_S_City.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_City
        Me.Code_S_City.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Code_S_City.Text_Size = 290
        Me.Code_S_City.Value = 0.0R
        '
        'Fax_Store
        '
        Me.Fax_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Fax_Store.BackColor = System.Drawing.Color.Empty
        Me.Fax_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Fax_Store.Caption = "فکس:"
        Me.Fax_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Fax_Store.Label_Size = 100
        Me.Fax_Store.Location = New System.Drawing.Point(408, 107)
        Me.Fax_Store.Max_Len = 11
        Me.Fax_Store.Name = "Fax_Store"
        Me.Fax_Store.Noe_Text = ERP.Public.EMVC.V_Object.DataType.String
        Me.Fax_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Fax_Store.Size = New System.Drawing.Size(400, 36)
        Me.Fax_Store.TabIndex = 3
        Me.Fax_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Fax_Store.Text_Size = 300
        Me.Fax_Store.Value = ""
        '
        'Tel2_Store
        '
        Me.Tel2_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tel2_Store.BackColor = System.Drawing.Color.Empty
        Me.Tel2_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tel2_Store.Caption = "داخلی:"
        Me.Tel2_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tel2_Store.Label_Size = 100
        Me.Tel2_Store.Location = New System.Drawing.Point(6, 65)
        Me.Tel2_Store.Max_Len = 11
        Me.Tel2_Store.Name = "Tel2_Store"
        Me.Tel2_Store.Noe_Text = ERP.Public.EMVC.V_Object.DataType.String
        Me.Tel2_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tel2_Store.Size = New System.Drawing.Size(400, 36)
        Me.Tel2_Store.TabIndex = 2
        Me.Tel2_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Tel2_Store.Text_Size = 300
        Me.Tel2_Store.Value = ""
        '
        'Tel1_Store
        '
        Me.Tel1_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tel1_Store.BackColor = System.Drawing.Color.Empty
        Me.Tel1_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tel1_Store.Caption = "تلفن:"
        Me.Tel1_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tel1_Store.Label_Size = 100
        Me.Tel1_Store.Location = New System.Drawing.Point(408, 65)
        Me.Tel1_Store.Max_Len = 11
        Me.Tel1_Store.Name = "Tel1_Store"
        Me.Tel1_Store.Noe_Text = ERP.Public.EMVC.V_Object.DataType.String
        Me.Tel1_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tel1_Store.Size = New System.Drawing.Size(400, 36)
        Me.Tel1_Store.TabIndex = 1
        Me.Tel1_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Tel1_Store.Text_Size = 300
        Me.Tel1_Store.Value = ""
        '
        'Mobile_Store
        '
        Me.Mobile_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mobile_Store.BackColor = System.Drawing.Color.Empty
        Me.Mobile_Store.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile_Store.Caption = "همراه:"
        Me.Mobile_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile_Store.Label_Size = 100
        Me.Mobile_Store.Location = New System.Drawing.Point(6, 107)
        Me.Mobile_Store.Max_Len = 11
        Me.Mobile_Store.Name = "Mobile_Store"
        Me.Mobile_Store.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Mobile
        Me.Mobile_Store.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile_Store.Size = New System.Drawing.Size(400, 36)
        Me.Mobile_Store.TabIndex = 4
        Me.Mobile_Store.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.Mobile_Store.Text_Size = 300
        Me.Mobile_Store.Value = ""
        '
        'Name_Rais
        '
        Me.Name_Rais.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_Rais.BackColor = System.Drawing.Color.Empty
        Me.Name_Rais.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Rais.Caption = "مسئول شعبه:"
        Me.Name_Rais.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Rais.Label_Size = 105
        Me.Name_Rais.Location = New System.Drawing.Point(6, 23)
        Me.Name_Rais.Max_Len = 50
        Me.Name_Rais.Name = "Name_Rais"
        Me.Name_Rais.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Rais.Size = New System.Drawing.Size(802, 36)
        Me.Name_Rais.TabIndex = 0
        Me.Name_Rais.Text_Size = 676
        Me.Name_Rais.Value = ""
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.cmd_CCheck)
        Me.TabPage3.Controls.Add(Me.TaxServerURL)
        Me.TabPage3.Controls.Add(Me.cmd_Open)
        Me.TabPage3.Controls.Add(Me.TaxID)
        Me.TabPage3.Controls.Add(Me.PrivateKey)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(825, 423)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "کیلد رمزنگاری امضای دیجیتال"
        '
        'cmd_CCheck
        '
        Me.cmd_CCheck.BackColor = System.Drawing.Color.Tomato
        Me.cmd_CCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_CCheck.Location = New System.Drawing.Point(6, 10)
        Me.cmd_CCheck.Name = "cmd_CCheck"
        Me.cmd_CCheck.Size = New System.Drawing.Size(143, 35)
        Me.cmd_CCheck.TabIndex = 21
        Me.cmd_CCheck.Text = "تست و استعلام"
        Me.cmd_CCheck.UseVisualStyleBackColor = False
        '
        'TaxServerURL
        '
        Me.TaxServerURL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaxServerURL.BackColor = System.Drawing.Color.Empty
        Me.TaxServerURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaxServerURL.Caption = "آدرس سرور:"
        Me.TaxServerURL.Caption_Color = System.Drawing.Color.Maroon
        Me.TaxServerURL.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TaxServerURL.ForeColor = System.Drawing.Color.Maroon
        Me.TaxServerURL.IS_Validate = True
        Me.TaxServerURL.Label_Size = 121
        Me.TaxServerURL.Location = New System.Drawing.Point(155, 51)
        Me.TaxServerURL.Max_Len = 200
        Me.TaxServerURL.Name = "TaxServerURL"
        Me.TaxServerURL.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TaxServerURL.Size = New System.Drawing.Size(664, 36)
        Me.TaxServerURL.TabIndex = 13
        Me.TaxServerURL.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.TaxServerURL.Text_Size = 543
        Me.TaxServerURL.Validate_Visible = True
        Me.TaxServerURL.Value = ""
        '
        'cmd_Open
        '
        Me.cmd_Open.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.cmd_Open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Open.Location = New System.Drawing.Point(6, 51)
        Me.cmd_Open.Name = "cmd_Open"
        Me.cmd_Open.Size = New System.Drawing.Size(143, 35)
        Me.cmd_Open.TabIndex = 12
        Me.cmd_Open.Text = "فراخوانی از فایل"
        Me.cmd_Open.UseVisualStyleBackColor = False
        '
        'TaxID
        '
        Me.TaxID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TaxID.BackColor = System.Drawing.Color.Empty
        Me.TaxID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TaxID.Caption = "شناسه یکتا:"
        Me.TaxID.Caption_Color = System.Drawing.Color.Maroon
        Me.TaxID.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TaxID.ForeColor = System.Drawing.Color.Maroon
        Me.TaxID.IS_Validate = True
        Me.TaxID.Label_Size = 121
        Me.TaxID.Location = New System.Drawing.Point(398, 9)
        Me.TaxID.Max_Len = 6
        Me.TaxID.Name = "TaxID"
        Me.TaxID.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TaxID.Size = New System.Drawing.Size(421, 36)
        Me.TaxID.TabIndex = 8
        Me.TaxID.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Radif
        Me.TaxID.Text_Size = 300
        Me.TaxID.Validate_Visible = True
        Me.TaxID.Value = ""
        '
        'PrivateKey
        '
        Me.PrivateKey.BackColor = System.Drawing.Color.Empty
        Me.PrivateKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PrivateKey.Caption = "PrivateKey"
        Me.PrivateKey.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PrivateKey.IS_Validate = True
        Me.PrivateKey.Label_Size = 79
        Me.PrivateKey.Location = New System.Drawing.Point(6, 93)
        Me.PrivateKey.Max_Len = 10000
        Me.PrivateKey.Name = "PrivateKey"
        Me.PrivateKey.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PrivateKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PrivateKey.Size = New System.Drawing.Size(813, 322)
        Me.PrivateKey.TabIndex = 2
        Me.PrivateKey.Text_Size = 734
        Me.PrivateKey.Validate_Visible = True
        Me.PrivateKey.Value = ""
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
        'Form_S_Store
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 542)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_Store"
        Me.Text = "تعریف شعبات"
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As ERP.Tools.Checkbox
    Friend WithEvents Name_Store As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
    Friend WithEvents Picture_Cate As ERP.Tools.UC_Pic
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents Tel1_Store As ERP.Tools.UC_TextBox
    Friend WithEvents Mobile_Store As ERP.Tools.UC_TextBox
    Friend WithEvents Name_Rais As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Posti As ERP.Tools.UC_TextBox
    Friend WithEvents Fax_Store As ERP.Tools.UC_TextBox
    Friend WithEvents Tel2_Store As ERP.Tools.UC_TextBox
    Friend WithEvents ADD_Store As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Eghtesadi As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Meli As ERP.Tools.UC_TextBox
    Friend WithEvents Code_S_City As TaxBox.UC_SH
    Friend WithEvents TaxID As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Shobe As ERP.Tools.UC_TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents PrivateKey As ERP.Tools.UC_TextBox
    Friend WithEvents cmd_Open As System.Windows.Forms.Button
    Friend WithEvents TaxServerURL As ERP.Tools.UC_TextBox
    Friend WithEvents cmd_CCheck As System.Windows.Forms.Button
    Friend WithEvents Sarresid_DBName As ERP.Tools.UC_TextBox
End Class
