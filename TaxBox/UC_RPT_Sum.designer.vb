<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UC_RPT_Sum
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.CHB_Unit_Min = New TaxBox.Checkbox()
        Me.CHB_Quanity = New TaxBox.Checkbox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.List_Store = New TaxBox.UC_List_Multi()
        Me.CHB_Store = New TaxBox.Checkbox()
        Me.CHB_Store_GRP = New TaxBox.Checkbox()
        Me.Diff2 = New ERP.Tools.UC_TextBox()
        Me.Diff1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Diff = New TaxBox.Checkbox()
        Me.Price_Max2 = New ERP.Tools.UC_TextBox()
        Me.Price_Max1 = New ERP.Tools.UC_TextBox()
        Me.Price_Min2 = New ERP.Tools.UC_TextBox()
        Me.Price_Min1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Price_Max = New TaxBox.Checkbox()
        Me.CHB_Price_Min = New TaxBox.Checkbox()
        Me.DA_Max2 = New ERP.Tools.UC_TextBox()
        Me.DA_Max1 = New ERP.Tools.UC_TextBox()
        Me.CHB_DA_Max = New TaxBox.Checkbox()
        Me.DA_Min2 = New ERP.Tools.UC_TextBox()
        Me.DA_Min1 = New ERP.Tools.UC_TextBox()
        Me.Extra_Max2 = New ERP.Tools.UC_TextBox()
        Me.Extra_Max1 = New ERP.Tools.UC_TextBox()
        Me.CHB_DA_Min = New TaxBox.Checkbox()
        Me.CHB_Extra_Max = New TaxBox.Checkbox()
        Me.Extra_Min2 = New ERP.Tools.UC_TextBox()
        Me.Extra_Min1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Extra_Min = New TaxBox.Checkbox()
        Me.Disc_Max2 = New ERP.Tools.UC_TextBox()
        Me.Disc_Max1 = New ERP.Tools.UC_TextBox()
        Me.Disc_Min2 = New ERP.Tools.UC_TextBox()
        Me.Disc_Min1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Disc_Max = New TaxBox.Checkbox()
        Me.CHB_Disc_Min = New TaxBox.Checkbox()
        Me.UC_Date4 = New TaxBox.UC_Date()
        Me.UC_Date3 = New TaxBox.UC_Date()
        Me.CHB_Date2 = New TaxBox.Checkbox()
        Me.CHB_Color = New TaxBox.Checkbox()
        Me.Unit_Max2 = New ERP.Tools.UC_TextBox()
        Me.Unit_Max1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Unit_Max = New TaxBox.Checkbox()
        Me.UC_Date2 = New TaxBox.UC_Date()
        Me.UC_Date1 = New TaxBox.UC_Date()
        Me.CHB_Date = New TaxBox.Checkbox()
        Me.Unit_Min2 = New ERP.Tools.UC_TextBox()
        Me.Unit_Min1 = New ERP.Tools.UC_TextBox()
        Me.Quanity2 = New ERP.Tools.UC_TextBox()
        Me.Quanity1 = New ERP.Tools.UC_TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CHB_Unit_Min
        '
        Me.CHB_Unit_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Unit_Min.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Unit_Min.Location = New System.Drawing.Point(270, 239)
        Me.CHB_Unit_Min.Name = "CHB_Unit_Min"
        Me.CHB_Unit_Min.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Unit_Min.TabIndex = 9
        Me.CHB_Unit_Min.Text = "ارزانترین مبلغ:"
        Me.CHB_Unit_Min.UseVisualStyleBackColor = False
        Me.CHB_Unit_Min.Value = 0
        '
        'CHB_Quanity
        '
        Me.CHB_Quanity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Quanity.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Quanity.Location = New System.Drawing.Point(270, 191)
        Me.CHB_Quanity.Name = "CHB_Quanity"
        Me.CHB_Quanity.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Quanity.TabIndex = 6
        Me.CHB_Quanity.Text = "جمع تعدادی:"
        Me.CHB_Quanity.UseVisualStyleBackColor = False
        Me.CHB_Quanity.Value = 0
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.List_Store)
        Me.Panel1.Controls.Add(Me.CHB_Store)
        Me.Panel1.Controls.Add(Me.CHB_Store_GRP)
        Me.Panel1.Controls.Add(Me.Diff2)
        Me.Panel1.Controls.Add(Me.Diff1)
        Me.Panel1.Controls.Add(Me.CHB_Diff)
        Me.Panel1.Controls.Add(Me.Price_Max2)
        Me.Panel1.Controls.Add(Me.Price_Max1)
        Me.Panel1.Controls.Add(Me.Price_Min2)
        Me.Panel1.Controls.Add(Me.Price_Min1)
        Me.Panel1.Controls.Add(Me.CHB_Price_Max)
        Me.Panel1.Controls.Add(Me.CHB_Price_Min)
        Me.Panel1.Controls.Add(Me.DA_Max2)
        Me.Panel1.Controls.Add(Me.DA_Max1)
        Me.Panel1.Controls.Add(Me.CHB_DA_Max)
        Me.Panel1.Controls.Add(Me.DA_Min2)
        Me.Panel1.Controls.Add(Me.DA_Min1)
        Me.Panel1.Controls.Add(Me.Extra_Max2)
        Me.Panel1.Controls.Add(Me.Extra_Max1)
        Me.Panel1.Controls.Add(Me.CHB_DA_Min)
        Me.Panel1.Controls.Add(Me.CHB_Extra_Max)
        Me.Panel1.Controls.Add(Me.Extra_Min2)
        Me.Panel1.Controls.Add(Me.Extra_Min1)
        Me.Panel1.Controls.Add(Me.CHB_Extra_Min)
        Me.Panel1.Controls.Add(Me.Disc_Max2)
        Me.Panel1.Controls.Add(Me.Disc_Max1)
        Me.Panel1.Controls.Add(Me.Disc_Min2)
        Me.Panel1.Controls.Add(Me.Disc_Min1)
        Me.Panel1.Controls.Add(Me.CHB_Disc_Max)
        Me.Panel1.Controls.Add(Me.CHB_Disc_Min)
        Me.Panel1.Controls.Add(Me.UC_Date4)
        Me.Panel1.Controls.Add(Me.UC_Date3)
        Me.Panel1.Controls.Add(Me.CHB_Date2)
        Me.Panel1.Controls.Add(Me.CHB_Color)
        Me.Panel1.Controls.Add(Me.Unit_Max2)
        Me.Panel1.Controls.Add(Me.Unit_Max1)
        Me.Panel1.Controls.Add(Me.CHB_Unit_Max)
        Me.Panel1.Controls.Add(Me.UC_Date2)
        Me.Panel1.Controls.Add(Me.UC_Date1)
        Me.Panel1.Controls.Add(Me.CHB_Date)
        Me.Panel1.Controls.Add(Me.Unit_Min2)
        Me.Panel1.Controls.Add(Me.Unit_Min1)
        Me.Panel1.Controls.Add(Me.Quanity2)
        Me.Panel1.Controls.Add(Me.Quanity1)
        Me.Panel1.Controls.Add(Me.CHB_Unit_Min)
        Me.Panel1.Controls.Add(Me.CHB_Quanity)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.TabIndex = 0
        '
        'List_Store
        '
        Me.List_Store.Caption = "شعبه:"
        Me.List_Store.Caption_Visible = False
        Me.List_Store.Enabled = False
        Me.List_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Store.Label_Size = 0
        Me.List_Store.Location = New System.Drawing.Point(3, 769)
        Me.List_Store.Name = "List_Store"
        Me.List_Store.Size = New System.Drawing.Size(264, 36)
        Me.List_Store.TabIndex = 46
        Me.List_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.CO_Store
        Me.List_Store.Text_Size = 228
        Me.List_Store.Value = Nothing
        '
        'CHB_Store
        '
        Me.CHB_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Store.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Store.Location = New System.Drawing.Point(270, 772)
        Me.CHB_Store.Name = "CHB_Store"
        Me.CHB_Store.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Store.TabIndex = 45
        Me.CHB_Store.Text = "شعبه:"
        Me.CHB_Store.UseVisualStyleBackColor = False
        Me.CHB_Store.Value = 0
        '
        'CHB_Store_GRP
        '
        Me.CHB_Store_GRP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Store_GRP.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Store_GRP.Location = New System.Drawing.Point(3, 815)
        Me.CHB_Store_GRP.Name = "CHB_Store_GRP"
        Me.CHB_Store_GRP.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Store_GRP.TabIndex = 44
        Me.CHB_Store_GRP.Text = "شعبات مجزا"
        Me.CHB_Store_GRP.UseVisualStyleBackColor = False
        Me.CHB_Store_GRP.Value = 0
        '
        'Diff2
        '
        Me.Diff2.BackColor = System.Drawing.Color.Empty
        Me.Diff2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Diff2.Caption = "تا:"
        Me.Diff2.Enabled = False
        Me.Diff2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Diff2.IS_Validate = True
        Me.Diff2.Label_Size = 35
        Me.Diff2.Location = New System.Drawing.Point(3, 720)
        Me.Diff2.Max_Len = 15
        Me.Diff2.Name = "Diff2"
        Me.Diff2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Diff2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Diff2.Size = New System.Drawing.Size(132, 36)
        Me.Diff2.TabIndex = 41
        Me.Diff2.Text_Size = 97
        Me.Diff2.Value = "99999999"
        '
        'Diff1
        '
        Me.Diff1.BackColor = System.Drawing.Color.Empty
        Me.Diff1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Diff1.Caption = "از:"
        Me.Diff1.Enabled = False
        Me.Diff1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Diff1.IS_Validate = True
        Me.Diff1.Label_Size = 36
        Me.Diff1.Location = New System.Drawing.Point(135, 720)
        Me.Diff1.Max_Len = 15
        Me.Diff1.Name = "Diff1"
        Me.Diff1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Diff1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Diff1.Size = New System.Drawing.Size(132, 36)
        Me.Diff1.TabIndex = 40
        Me.Diff1.Text_Size = 96
        Me.Diff1.Value = "0"
        '
        'CHB_Diff
        '
        Me.CHB_Diff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Diff.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Diff.Location = New System.Drawing.Point(270, 722)
        Me.CHB_Diff.Name = "CHB_Diff"
        Me.CHB_Diff.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Diff.TabIndex = 39
        Me.CHB_Diff.Text = "اختلاف مبلغ:"
        Me.CHB_Diff.UseVisualStyleBackColor = False
        Me.CHB_Diff.Value = 0
        '
        'Price_Max2
        '
        Me.Price_Max2.BackColor = System.Drawing.Color.Empty
        Me.Price_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Max2.Caption = "تا:"
        Me.Price_Max2.Enabled = False
        Me.Price_Max2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Max2.IS_Validate = True
        Me.Price_Max2.Label_Size = 35
        Me.Price_Max2.Location = New System.Drawing.Point(3, 672)
        Me.Price_Max2.Max_Len = 15
        Me.Price_Max2.Name = "Price_Max2"
        Me.Price_Max2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price_Max2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Max2.Size = New System.Drawing.Size(132, 36)
        Me.Price_Max2.TabIndex = 38
        Me.Price_Max2.Text_Size = 97
        Me.Price_Max2.Value = "99999999"
        '
        'Price_Max1
        '
        Me.Price_Max1.BackColor = System.Drawing.Color.Empty
        Me.Price_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Max1.Caption = "از:"
        Me.Price_Max1.Enabled = False
        Me.Price_Max1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Max1.IS_Validate = True
        Me.Price_Max1.Label_Size = 36
        Me.Price_Max1.Location = New System.Drawing.Point(135, 672)
        Me.Price_Max1.Max_Len = 15
        Me.Price_Max1.Name = "Price_Max1"
        Me.Price_Max1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price_Max1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Max1.Size = New System.Drawing.Size(132, 36)
        Me.Price_Max1.TabIndex = 37
        Me.Price_Max1.Text_Size = 96
        Me.Price_Max1.Value = "0"
        '
        'Price_Min2
        '
        Me.Price_Min2.BackColor = System.Drawing.Color.Empty
        Me.Price_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Min2.Caption = "تا:"
        Me.Price_Min2.Enabled = False
        Me.Price_Min2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Min2.IS_Validate = True
        Me.Price_Min2.Label_Size = 35
        Me.Price_Min2.Location = New System.Drawing.Point(3, 624)
        Me.Price_Min2.Max_Len = 15
        Me.Price_Min2.Name = "Price_Min2"
        Me.Price_Min2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price_Min2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Min2.Size = New System.Drawing.Size(132, 36)
        Me.Price_Min2.TabIndex = 35
        Me.Price_Min2.Text_Size = 97
        Me.Price_Min2.Value = "99999999"
        '
        'Price_Min1
        '
        Me.Price_Min1.BackColor = System.Drawing.Color.Empty
        Me.Price_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Min1.Caption = "از:"
        Me.Price_Min1.Enabled = False
        Me.Price_Min1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Min1.IS_Validate = True
        Me.Price_Min1.Label_Size = 36
        Me.Price_Min1.Location = New System.Drawing.Point(135, 624)
        Me.Price_Min1.Max_Len = 15
        Me.Price_Min1.Name = "Price_Min1"
        Me.Price_Min1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price_Min1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Min1.Size = New System.Drawing.Size(132, 36)
        Me.Price_Min1.TabIndex = 34
        Me.Price_Min1.Text_Size = 96
        Me.Price_Min1.Value = "0"
        '
        'CHB_Price_Max
        '
        Me.CHB_Price_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Price_Max.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Price_Max.Location = New System.Drawing.Point(270, 674)
        Me.CHB_Price_Max.Name = "CHB_Price_Max"
        Me.CHB_Price_Max.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Price_Max.TabIndex = 36
        Me.CHB_Price_Max.Text = "بیشترین مبلغ فروش:"
        Me.CHB_Price_Max.UseVisualStyleBackColor = False
        Me.CHB_Price_Max.Value = 0
        '
        'CHB_Price_Min
        '
        Me.CHB_Price_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Price_Min.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Price_Min.Location = New System.Drawing.Point(270, 626)
        Me.CHB_Price_Min.Name = "CHB_Price_Min"
        Me.CHB_Price_Min.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Price_Min.TabIndex = 33
        Me.CHB_Price_Min.Text = "کمترین مبلغ فروش:"
        Me.CHB_Price_Min.UseVisualStyleBackColor = False
        Me.CHB_Price_Min.Value = 0
        '
        'DA_Max2
        '
        Me.DA_Max2.BackColor = System.Drawing.Color.Empty
        Me.DA_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA_Max2.Caption = "تا:"
        Me.DA_Max2.Enabled = False
        Me.DA_Max2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DA_Max2.IS_Validate = True
        Me.DA_Max2.Label_Size = 35
        Me.DA_Max2.Location = New System.Drawing.Point(3, 576)
        Me.DA_Max2.Max_Len = 15
        Me.DA_Max2.Name = "DA_Max2"
        Me.DA_Max2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.DA_Max2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DA_Max2.Size = New System.Drawing.Size(132, 36)
        Me.DA_Max2.TabIndex = 32
        Me.DA_Max2.Text_Size = 97
        Me.DA_Max2.Value = "99999999"
        '
        'DA_Max1
        '
        Me.DA_Max1.BackColor = System.Drawing.Color.Empty
        Me.DA_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA_Max1.Caption = "از:"
        Me.DA_Max1.Enabled = False
        Me.DA_Max1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DA_Max1.IS_Validate = True
        Me.DA_Max1.Label_Size = 36
        Me.DA_Max1.Location = New System.Drawing.Point(135, 576)
        Me.DA_Max1.Max_Len = 15
        Me.DA_Max1.Name = "DA_Max1"
        Me.DA_Max1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.DA_Max1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DA_Max1.Size = New System.Drawing.Size(132, 36)
        Me.DA_Max1.TabIndex = 31
        Me.DA_Max1.Text_Size = 96
        Me.DA_Max1.Value = "0"
        '
        'CHB_DA_Max
        '
        Me.CHB_DA_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_DA_Max.BackColor = System.Drawing.Color.Transparent
        Me.CHB_DA_Max.Location = New System.Drawing.Point(270, 578)
        Me.CHB_DA_Max.Name = "CHB_DA_Max"
        Me.CHB_DA_Max.Size = New System.Drawing.Size(177, 33)
        Me.CHB_DA_Max.TabIndex = 30
        Me.CHB_DA_Max.Text = "بیشترین تخفیف کل:"
        Me.CHB_DA_Max.UseVisualStyleBackColor = False
        Me.CHB_DA_Max.Value = 0
        '
        'DA_Min2
        '
        Me.DA_Min2.BackColor = System.Drawing.Color.Empty
        Me.DA_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA_Min2.Caption = "تا:"
        Me.DA_Min2.Enabled = False
        Me.DA_Min2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DA_Min2.IS_Validate = True
        Me.DA_Min2.Label_Size = 35
        Me.DA_Min2.Location = New System.Drawing.Point(3, 528)
        Me.DA_Min2.Max_Len = 15
        Me.DA_Min2.Name = "DA_Min2"
        Me.DA_Min2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.DA_Min2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DA_Min2.Size = New System.Drawing.Size(132, 36)
        Me.DA_Min2.TabIndex = 29
        Me.DA_Min2.Text_Size = 97
        Me.DA_Min2.Value = "99999999"
        '
        'DA_Min1
        '
        Me.DA_Min1.BackColor = System.Drawing.Color.Empty
        Me.DA_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DA_Min1.Caption = "از:"
        Me.DA_Min1.Enabled = False
        Me.DA_Min1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DA_Min1.IS_Validate = True
        Me.DA_Min1.Label_Size = 36
        Me.DA_Min1.Location = New System.Drawing.Point(135, 528)
        Me.DA_Min1.Max_Len = 15
        Me.DA_Min1.Name = "DA_Min1"
        Me.DA_Min1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.DA_Min1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DA_Min1.Size = New System.Drawing.Size(132, 36)
        Me.DA_Min1.TabIndex = 28
        Me.DA_Min1.Text_Size = 96
        Me.DA_Min1.Value = "0"
        '
        'Extra_Max2
        '
        Me.Extra_Max2.BackColor = System.Drawing.Color.Empty
        Me.Extra_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Max2.Caption = "تا:"
        Me.Extra_Max2.Enabled = False
        Me.Extra_Max2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Extra_Max2.IS_Validate = True
        Me.Extra_Max2.Label_Size = 35
        Me.Extra_Max2.Location = New System.Drawing.Point(3, 480)
        Me.Extra_Max2.Max_Len = 15
        Me.Extra_Max2.Name = "Extra_Max2"
        Me.Extra_Max2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Extra_Max2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Extra_Max2.Size = New System.Drawing.Size(132, 36)
        Me.Extra_Max2.TabIndex = 26
        Me.Extra_Max2.Text_Size = 97
        Me.Extra_Max2.Value = "99999999"
        '
        'Extra_Max1
        '
        Me.Extra_Max1.BackColor = System.Drawing.Color.Empty
        Me.Extra_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Max1.Caption = "از:"
        Me.Extra_Max1.Enabled = False
        Me.Extra_Max1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Extra_Max1.IS_Validate = True
        Me.Extra_Max1.Label_Size = 36
        Me.Extra_Max1.Location = New System.Drawing.Point(135, 480)
        Me.Extra_Max1.Max_Len = 15
        Me.Extra_Max1.Name = "Extra_Max1"
        Me.Extra_Max1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Extra_Max1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Extra_Max1.Size = New System.Drawing.Size(132, 36)
        Me.Extra_Max1.TabIndex = 25
        Me.Extra_Max1.Text_Size = 96
        Me.Extra_Max1.Value = "0"
        '
        'CHB_DA_Min
        '
        Me.CHB_DA_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_DA_Min.BackColor = System.Drawing.Color.Transparent
        Me.CHB_DA_Min.Location = New System.Drawing.Point(270, 530)
        Me.CHB_DA_Min.Name = "CHB_DA_Min"
        Me.CHB_DA_Min.Size = New System.Drawing.Size(177, 33)
        Me.CHB_DA_Min.TabIndex = 27
        Me.CHB_DA_Min.Text = "کمترین تخفیف کل:"
        Me.CHB_DA_Min.UseVisualStyleBackColor = False
        Me.CHB_DA_Min.Value = 0
        '
        'CHB_Extra_Max
        '
        Me.CHB_Extra_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Extra_Max.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Extra_Max.Location = New System.Drawing.Point(270, 482)
        Me.CHB_Extra_Max.Name = "CHB_Extra_Max"
        Me.CHB_Extra_Max.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Extra_Max.TabIndex = 24
        Me.CHB_Extra_Max.Text = "بیشترین تخفیف ویژه:"
        Me.CHB_Extra_Max.UseVisualStyleBackColor = False
        Me.CHB_Extra_Max.Value = 0
        '
        'Extra_Min2
        '
        Me.Extra_Min2.BackColor = System.Drawing.Color.Empty
        Me.Extra_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Min2.Caption = "تا:"
        Me.Extra_Min2.Enabled = False
        Me.Extra_Min2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Extra_Min2.IS_Validate = True
        Me.Extra_Min2.Label_Size = 35
        Me.Extra_Min2.Location = New System.Drawing.Point(3, 430)
        Me.Extra_Min2.Max_Len = 15
        Me.Extra_Min2.Name = "Extra_Min2"
        Me.Extra_Min2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Extra_Min2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Extra_Min2.Size = New System.Drawing.Size(132, 36)
        Me.Extra_Min2.TabIndex = 23
        Me.Extra_Min2.Text_Size = 97
        Me.Extra_Min2.Value = "99999999"
        '
        'Extra_Min1
        '
        Me.Extra_Min1.BackColor = System.Drawing.Color.Empty
        Me.Extra_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Extra_Min1.Caption = "از:"
        Me.Extra_Min1.Enabled = False
        Me.Extra_Min1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Extra_Min1.IS_Validate = True
        Me.Extra_Min1.Label_Size = 36
        Me.Extra_Min1.Location = New System.Drawing.Point(135, 430)
        Me.Extra_Min1.Max_Len = 15
        Me.Extra_Min1.Name = "Extra_Min1"
        Me.Extra_Min1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Extra_Min1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Extra_Min1.Size = New System.Drawing.Size(132, 36)
        Me.Extra_Min1.TabIndex = 22
        Me.Extra_Min1.Text_Size = 96
        Me.Extra_Min1.Value = "0"
        '
        'CHB_Extra_Min
        '
        Me.CHB_Extra_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Extra_Min.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Extra_Min.Location = New System.Drawing.Point(270, 432)
        Me.CHB_Extra_Min.Name = "CHB_Extra_Min"
        Me.CHB_Extra_Min.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Extra_Min.TabIndex = 21
        Me.CHB_Extra_Min.Text = "کمترین تخفیف ویژه:"
        Me.CHB_Extra_Min.UseVisualStyleBackColor = False
        Me.CHB_Extra_Min.Value = 0
        '
        'Disc_Max2
        '
        Me.Disc_Max2.BackColor = System.Drawing.Color.Empty
        Me.Disc_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disc_Max2.Caption = "تا:"
        Me.Disc_Max2.Enabled = False
        Me.Disc_Max2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Disc_Max2.IS_Validate = True
        Me.Disc_Max2.Label_Size = 35
        Me.Disc_Max2.Location = New System.Drawing.Point(3, 382)
        Me.Disc_Max2.Max_Len = 15
        Me.Disc_Max2.Name = "Disc_Max2"
        Me.Disc_Max2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Disc_Max2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Disc_Max2.Size = New System.Drawing.Size(132, 36)
        Me.Disc_Max2.TabIndex = 20
        Me.Disc_Max2.Text_Size = 97
        Me.Disc_Max2.Value = "99999999"
        '
        'Disc_Max1
        '
        Me.Disc_Max1.BackColor = System.Drawing.Color.Empty
        Me.Disc_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disc_Max1.Caption = "از:"
        Me.Disc_Max1.Enabled = False
        Me.Disc_Max1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Disc_Max1.IS_Validate = True
        Me.Disc_Max1.Label_Size = 36
        Me.Disc_Max1.Location = New System.Drawing.Point(135, 382)
        Me.Disc_Max1.Max_Len = 15
        Me.Disc_Max1.Name = "Disc_Max1"
        Me.Disc_Max1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Disc_Max1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Disc_Max1.Size = New System.Drawing.Size(132, 36)
        Me.Disc_Max1.TabIndex = 19
        Me.Disc_Max1.Text_Size = 96
        Me.Disc_Max1.Value = "0"
        '
        'Disc_Min2
        '
        Me.Disc_Min2.BackColor = System.Drawing.Color.Empty
        Me.Disc_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disc_Min2.Caption = "تا:"
        Me.Disc_Min2.Enabled = False
        Me.Disc_Min2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Disc_Min2.IS_Validate = True
        Me.Disc_Min2.Label_Size = 35
        Me.Disc_Min2.Location = New System.Drawing.Point(3, 334)
        Me.Disc_Min2.Max_Len = 15
        Me.Disc_Min2.Name = "Disc_Min2"
        Me.Disc_Min2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Disc_Min2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Disc_Min2.Size = New System.Drawing.Size(132, 36)
        Me.Disc_Min2.TabIndex = 17
        Me.Disc_Min2.Text_Size = 97
        Me.Disc_Min2.Value = "99999999"
        '
        'Disc_Min1
        '
        Me.Disc_Min1.BackColor = System.Drawing.Color.Empty
        Me.Disc_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Disc_Min1.Caption = "از:"
        Me.Disc_Min1.Enabled = False
        Me.Disc_Min1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Disc_Min1.IS_Validate = True
        Me.Disc_Min1.Label_Size = 36
        Me.Disc_Min1.Location = New System.Drawing.Point(135, 334)
        Me.Disc_Min1.Max_Len = 15
        Me.Disc_Min1.Name = "Disc_Min1"
        Me.Disc_Min1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Disc_Min1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Disc_Min1.Size = New System.Drawing.Size(132, 36)
        Me.Disc_Min1.TabIndex = 16
        Me.Disc_Min1.Text_Size = 96
        Me.Disc_Min1.Value = "0"
        '
        'CHB_Disc_Max
        '
        Me.CHB_Disc_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Disc_Max.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Disc_Max.Location = New System.Drawing.Point(270, 384)
        Me.CHB_Disc_Max.Name = "CHB_Disc_Max"
        Me.CHB_Disc_Max.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Disc_Max.TabIndex = 18
        Me.CHB_Disc_Max.Text = "بیشترین تخفیف:"
        Me.CHB_Disc_Max.UseVisualStyleBackColor = False
        Me.CHB_Disc_Max.Value = 0
        '
        'CHB_Disc_Min
        '
        Me.CHB_Disc_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Disc_Min.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Disc_Min.Location = New System.Drawing.Point(270, 336)
        Me.CHB_Disc_Min.Name = "CHB_Disc_Min"
        Me.CHB_Disc_Min.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Disc_Min.TabIndex = 15
        Me.CHB_Disc_Min.Text = "کمترین تخفیف:"
        Me.CHB_Disc_Min.UseVisualStyleBackColor = False
        Me.CHB_Disc_Min.Value = 0
        '
        'UC_Date4
        '
        Me.UC_Date4.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date4.Caption = "تا:"
        Me.UC_Date4.Enabled = False
        Me.UC_Date4.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date4.Label_Size = 38
        Me.UC_Date4.Location = New System.Drawing.Point(3, 141)
        Me.UC_Date4.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date4.Name = "UC_Date4"
        Me.UC_Date4.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date4.TabIndex = 5
        Me.UC_Date4.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Less
        Me.UC_Date4.Text_Size = 226
        Me.UC_Date4.Value = ""
        '
        'UC_Date3
        '
        Me.UC_Date3.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date3.Caption = "از:"
        Me.UC_Date3.Enabled = False
        Me.UC_Date3.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date3.Label_Size = 38
        Me.UC_Date3.Location = New System.Drawing.Point(3, 99)
        Me.UC_Date3.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date3.Name = "UC_Date3"
        Me.UC_Date3.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date3.TabIndex = 4
        Me.UC_Date3.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Less
        Me.UC_Date3.Text_Size = 226
        Me.UC_Date3.Value = ""
        '
        'CHB_Date2
        '
        Me.CHB_Date2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Date2.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Date2.Location = New System.Drawing.Point(270, 119)
        Me.CHB_Date2.Name = "CHB_Date2"
        Me.CHB_Date2.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Date2.TabIndex = 3
        Me.CHB_Date2.Text = "آخرین فروش:"
        Me.CHB_Date2.UseVisualStyleBackColor = False
        Me.CHB_Date2.Value = 0
        '
        'CHB_Color
        '
        Me.CHB_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Color.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Color.Location = New System.Drawing.Point(270, 815)
        Me.CHB_Color.Name = "CHB_Color"
        Me.CHB_Color.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Color.TabIndex = 42
        Me.CHB_Color.Text = "رنگ بندی مجزا"
        Me.CHB_Color.UseVisualStyleBackColor = False
        Me.CHB_Color.Value = 0
        '
        'Unit_Max2
        '
        Me.Unit_Max2.BackColor = System.Drawing.Color.Empty
        Me.Unit_Max2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Max2.Caption = "تا:"
        Me.Unit_Max2.Enabled = False
        Me.Unit_Max2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Unit_Max2.IS_Validate = True
        Me.Unit_Max2.Label_Size = 35
        Me.Unit_Max2.Location = New System.Drawing.Point(3, 285)
        Me.Unit_Max2.Max_Len = 15
        Me.Unit_Max2.Name = "Unit_Max2"
        Me.Unit_Max2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Unit_Max2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Unit_Max2.Size = New System.Drawing.Size(132, 36)
        Me.Unit_Max2.TabIndex = 14
        Me.Unit_Max2.Text_Size = 97
        Me.Unit_Max2.Value = "99999999"
        '
        'Unit_Max1
        '
        Me.Unit_Max1.BackColor = System.Drawing.Color.Empty
        Me.Unit_Max1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Max1.Caption = "از:"
        Me.Unit_Max1.Enabled = False
        Me.Unit_Max1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Unit_Max1.IS_Validate = True
        Me.Unit_Max1.Label_Size = 36
        Me.Unit_Max1.Location = New System.Drawing.Point(135, 285)
        Me.Unit_Max1.Max_Len = 15
        Me.Unit_Max1.Name = "Unit_Max1"
        Me.Unit_Max1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Unit_Max1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Unit_Max1.Size = New System.Drawing.Size(132, 36)
        Me.Unit_Max1.TabIndex = 13
        Me.Unit_Max1.Text_Size = 96
        Me.Unit_Max1.Value = "0"
        '
        'CHB_Unit_Max
        '
        Me.CHB_Unit_Max.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Unit_Max.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Unit_Max.Location = New System.Drawing.Point(270, 287)
        Me.CHB_Unit_Max.Name = "CHB_Unit_Max"
        Me.CHB_Unit_Max.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Unit_Max.TabIndex = 12
        Me.CHB_Unit_Max.Text = "گرانترین مبلغ:"
        Me.CHB_Unit_Max.UseVisualStyleBackColor = False
        Me.CHB_Unit_Max.Value = 0
        '
        'UC_Date2
        '
        Me.UC_Date2.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date2.Caption = "تا:"
        Me.UC_Date2.Enabled = False
        Me.UC_Date2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date2.Label_Size = 38
        Me.UC_Date2.Location = New System.Drawing.Point(3, 50)
        Me.UC_Date2.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date2.Name = "UC_Date2"
        Me.UC_Date2.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date2.TabIndex = 2
        Me.UC_Date2.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Less
        Me.UC_Date2.Text_Size = 226
        Me.UC_Date2.Value = ""
        '
        'UC_Date1
        '
        Me.UC_Date1.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date1.Caption = "از:"
        Me.UC_Date1.Enabled = False
        Me.UC_Date1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date1.Label_Size = 38
        Me.UC_Date1.Location = New System.Drawing.Point(3, 8)
        Me.UC_Date1.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date1.Name = "UC_Date1"
        Me.UC_Date1.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date1.TabIndex = 1
        Me.UC_Date1.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Less
        Me.UC_Date1.Text_Size = 226
        Me.UC_Date1.Value = ""
        '
        'CHB_Date
        '
        Me.CHB_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Date.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Date.Location = New System.Drawing.Point(270, 28)
        Me.CHB_Date.Name = "CHB_Date"
        Me.CHB_Date.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Date.TabIndex = 0
        Me.CHB_Date.Text = "اولین فروش:"
        Me.CHB_Date.UseVisualStyleBackColor = False
        Me.CHB_Date.Value = 0
        '
        'Unit_Min2
        '
        Me.Unit_Min2.BackColor = System.Drawing.Color.Empty
        Me.Unit_Min2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Min2.Caption = "تا:"
        Me.Unit_Min2.Enabled = False
        Me.Unit_Min2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Unit_Min2.IS_Validate = True
        Me.Unit_Min2.Label_Size = 35
        Me.Unit_Min2.Location = New System.Drawing.Point(3, 237)
        Me.Unit_Min2.Max_Len = 15
        Me.Unit_Min2.Name = "Unit_Min2"
        Me.Unit_Min2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Unit_Min2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Unit_Min2.Size = New System.Drawing.Size(132, 36)
        Me.Unit_Min2.TabIndex = 11
        Me.Unit_Min2.Text_Size = 97
        Me.Unit_Min2.Value = "99999999"
        '
        'Unit_Min1
        '
        Me.Unit_Min1.BackColor = System.Drawing.Color.Empty
        Me.Unit_Min1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Unit_Min1.Caption = "از:"
        Me.Unit_Min1.Enabled = False
        Me.Unit_Min1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Unit_Min1.IS_Validate = True
        Me.Unit_Min1.Label_Size = 36
        Me.Unit_Min1.Location = New System.Drawing.Point(135, 237)
        Me.Unit_Min1.Max_Len = 15
        Me.Unit_Min1.Name = "Unit_Min1"
        Me.Unit_Min1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Unit_Min1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Unit_Min1.Size = New System.Drawing.Size(132, 36)
        Me.Unit_Min1.TabIndex = 10
        Me.Unit_Min1.Text_Size = 96
        Me.Unit_Min1.Value = "0"
        '
        'Quanity2
        '
        Me.Quanity2.BackColor = System.Drawing.Color.Empty
        Me.Quanity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Quanity2.Caption = "تا:"
        Me.Quanity2.Enabled = False
        Me.Quanity2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Quanity2.IS_Validate = True
        Me.Quanity2.Label_Size = 35
        Me.Quanity2.Location = New System.Drawing.Point(3, 189)
        Me.Quanity2.Max_Len = 15
        Me.Quanity2.Name = "Quanity2"
        Me.Quanity2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Quanity2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Quanity2.Size = New System.Drawing.Size(132, 36)
        Me.Quanity2.TabIndex = 8
        Me.Quanity2.Text_Size = 97
        Me.Quanity2.Value = "99999999"
        '
        'Quanity1
        '
        Me.Quanity1.BackColor = System.Drawing.Color.Empty
        Me.Quanity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Quanity1.Caption = "از:"
        Me.Quanity1.Enabled = False
        Me.Quanity1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Quanity1.IS_Validate = True
        Me.Quanity1.Label_Size = 36
        Me.Quanity1.Location = New System.Drawing.Point(135, 189)
        Me.Quanity1.Max_Len = 15
        Me.Quanity1.Name = "Quanity1"
        Me.Quanity1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Quanity1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Quanity1.Size = New System.Drawing.Size(132, 36)
        Me.Quanity1.TabIndex = 7
        Me.Quanity1.Text_Size = 96
        Me.Quanity1.Value = "0"
        '
        'UC_RPT_Sum
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.Name = "UC_RPT_Sum"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHB_Unit_Min As TaxBox.Checkbox
    Friend WithEvents CHB_Quanity As TaxBox.Checkbox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Quanity1 As ERP.Tools.UC_TextBox
    Friend WithEvents Quanity2 As ERP.Tools.UC_TextBox
    Friend WithEvents Unit_Min2 As ERP.Tools.UC_TextBox
    Friend WithEvents Unit_Min1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Date As TaxBox.Checkbox
    Friend WithEvents UC_Date2 As TaxBox.UC_Date
    Friend WithEvents UC_Date1 As TaxBox.UC_Date
    Friend WithEvents Unit_Max2 As ERP.Tools.UC_TextBox
    Friend WithEvents Unit_Max1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Unit_Max As TaxBox.Checkbox
    Friend WithEvents CHB_Color As TaxBox.Checkbox
    Friend WithEvents Diff2 As ERP.Tools.UC_TextBox
    Friend WithEvents Diff1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Diff As TaxBox.Checkbox
    Friend WithEvents Price_Max2 As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Max1 As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Min2 As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Min1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Price_Max As TaxBox.Checkbox
    Friend WithEvents CHB_Price_Min As TaxBox.Checkbox
    Friend WithEvents DA_Max2 As ERP.Tools.UC_TextBox
    Friend WithEvents DA_Max1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_DA_Max As TaxBox.Checkbox
    Friend WithEvents DA_Min2 As ERP.Tools.UC_TextBox
    Friend WithEvents DA_Min1 As ERP.Tools.UC_TextBox
    Friend WithEvents Extra_Max2 As ERP.Tools.UC_TextBox
    Friend WithEvents Extra_Max1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_DA_Min As TaxBox.Checkbox
    Friend WithEvents CHB_Extra_Max As TaxBox.Checkbox
    Friend WithEvents Extra_Min2 As ERP.Tools.UC_TextBox
    Friend WithEvents Extra_Min1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Extra_Min As TaxBox.Checkbox
    Friend WithEvents Disc_Max2 As ERP.Tools.UC_TextBox
    Friend WithEvents Disc_Max1 As ERP.Tools.UC_TextBox
    Friend WithEvents Disc_Min2 As ERP.Tools.UC_TextBox
    Friend WithEvents Disc_Min1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Disc_Max As TaxBox.Checkbox
    Friend WithEvents CHB_Disc_Min As TaxBox.Checkbox
    Friend WithEvents UC_Date4 As TaxBox.UC_Date
    Friend WithEvents UC_Date3 As TaxBox.UC_Date
    Friend WithEvents CHB_Date2 As TaxBox.Checkbox
    Friend WithEvents CHB_Store_GRP As TaxBox.Checkbox
    Friend WithEvents CHB_Store As TaxBox.Checkbox
    Friend WithEvents List_Store As TaxBox.UC_List_Multi
End Class
