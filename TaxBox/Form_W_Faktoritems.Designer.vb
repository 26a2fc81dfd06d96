<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_W_Faktoritems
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
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.Code_P_MeasurementUnits = New TaxBox.UC_SH()
        Me.Code_P_Product = New TaxBox.UC_SH()
        Me.PeymanCode = New ERP.Tools.UC_TextBox()
        Me.GroupBox4 = New ERP.Tools.GroupBox()
        Me.Price_Ojrat = New ERP.Tools.UC_TextBox()
        Me.Price_Sod = New ERP.Tools.UC_TextBox()
        Me.Price_Ojrat_SUM = New ERP.Tools.UC_TextBox()
        Me.Price_Hagh = New ERP.Tools.UC_TextBox()
        Me.SUM_Price = New ERP.Tools.UC_TextBox()
        Me.Tax_Price = New ERP.Tools.UC_TextBox()
        Me.Tax_Rate = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Tax_Type_Other1 = New ERP.Tools.UC_TextBox()
        Me.Tax_Rate_Other2 = New ERP.Tools.UC_TextBox()
        Me.Tax_Price_Other1 = New ERP.Tools.UC_TextBox()
        Me.Tax_Price_Other2 = New ERP.Tools.UC_TextBox()
        Me.Tax_Type_Other2 = New ERP.Tools.UC_TextBox()
        Me.Tax_Rate_Other1 = New ERP.Tools.UC_TextBox()
        Me.GRP_DTL_Arzi = New ERP.Tools.GroupBox()
        Me.Price_Arz = New ERP.Tools.UC_TextBox()
        Me.Price_ArzTabdil = New ERP.Tools.UC_TextBox()
        Me.Arz_type = New ERP.Tools.UC_TextBox()
        Me.Price_Dis = New ERP.Tools.UC_TextBox()
        Me.Price = New ERP.Tools.UC_TextBox()
        Me.Num_Factor = New ERP.Tools.UC_TextBox()
        Me.Vazn = New ERP.Tools.UC_TextBox()
        Me.Price_ArzSSRV = New ERP.Tools.UC_TextBox()
        Me.Price_ArzSSCV = New ERP.Tools.UC_TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GRP_DTL_Arzi.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(751, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(597, 24)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 624)
        Me.GroupBox1.Size = New System.Drawing.Size(895, 68)
        Me.GroupBox1.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Code_P_MeasurementUnits)
        Me.GroupBox3.Controls.Add(Me.Code_P_Product)
        Me.GroupBox3.Controls.Add(Me.PeymanCode)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.SUM_Price)
        Me.GroupBox3.Controls.Add(Me.Tax_Price)
        Me.GroupBox3.Controls.Add(Me.Tax_Rate)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.GRP_DTL_Arzi)
        Me.GroupBox3.Controls.Add(Me.Price_Dis)
        Me.GroupBox3.Controls.Add(Me.Price)
        Me.GroupBox3.Controls.Add(Me.Num_Factor)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(895, 616)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Code_P_MeasurementUnits
        '
        Me.Code_P_MeasurementUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_MeasurementUnits.Caption = "واحد:"
        Me.Code_P_MeasurementUnits.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_MeasurementUnits.IS_Validate = True
        Me.Code_P_MeasurementUnits.Label_Size = 120
        Me.Code_P_MeasurementUnits.Location = New System.Drawing.Point(616, 76)
        Me.Code_P_MeasurementUnits.Name = "Code_P_MeasurementUnits"
        Me.Code_P_MeasurementUnits.Size = New System.Drawing.Size(273, 36)
        Me.Code_P_MeasurementUnits.TabIndex = 1
        Me.Code_P_MeasurementUnits.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Table_MeasurementUnits
        Me.Code_P_MeasurementUnits.Text_Size = 181
        Me.Code_P_MeasurementUnits.Value = 0.0R
        '
        'Code_P_Product
        '
        Me.Code_P_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_Product.Caption = "کالا/خدمات:"
        Me.Code_P_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_Product.IS_Validate = True
        Me.Code_P_Product.Label_Size = 50
        Me.Code_P_Product.Location = New System.Drawing.Point(7, 28)
        Me.Code_P_Product.Name = "Code_P_Product"
        Me.Code_P_Product.Size = New System.Drawing.Size(882, 36)
        Me.Code_P_Product.TabIndex = 0
        Me.Code_P_Product.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Table_Product
        Me.Code_P_Product.Text_Size = 745
        Me.Code_P_Product.Value = 0.0R
        '
        'PeymanCode
        '
        Me.PeymanCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PeymanCode.BackColor = System.Drawing.Color.Empty
        Me.PeymanCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PeymanCode.Caption = "شناسه یکتای ثبت قرارداد حق العملکاری:"
        Me.PeymanCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PeymanCode.Label_Size = 268
        Me.PeymanCode.Location = New System.Drawing.Point(5, 570)
        Me.PeymanCode.Max_Len = 100
        Me.PeymanCode.Name = "PeymanCode"
        Me.PeymanCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PeymanCode.Size = New System.Drawing.Size(883, 36)
        Me.PeymanCode.TabIndex = 10
        Me.PeymanCode.Text_Size = 615
        Me.PeymanCode.Value = ""
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Price_Ojrat)
        Me.GroupBox4.Controls.Add(Me.Price_Sod)
        Me.GroupBox4.Controls.Add(Me.Price_Ojrat_SUM)
        Me.GroupBox4.Controls.Add(Me.Price_Hagh)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 436)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(887, 128)
        Me.GroupBox4.TabIndex = 9
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "طلا و جواهر"
        Me.GroupBox4.Visible = False
        '
        'Price_Ojrat
        '
        Me.Price_Ojrat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price_Ojrat.BackColor = System.Drawing.Color.Empty
        Me.Price_Ojrat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Ojrat.Caption = "اجرت ساخت:"
        Me.Price_Ojrat.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Ojrat.Label_Size = 108
        Me.Price_Ojrat.Location = New System.Drawing.Point(451, 35)
        Me.Price_Ojrat.Max_Len = 15
        Me.Price_Ojrat.Name = "Price_Ojrat"
        Me.Price_Ojrat.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Ojrat.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Ojrat.Size = New System.Drawing.Size(432, 36)
        Me.Price_Ojrat.TabIndex = 0
        Me.Price_Ojrat.Text_Size = 324
        Me.Price_Ojrat.Value = "0"
        '
        'Price_Sod
        '
        Me.Price_Sod.BackColor = System.Drawing.Color.Empty
        Me.Price_Sod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Sod.Caption = "سود فروش:"
        Me.Price_Sod.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Sod.Label_Size = 99
        Me.Price_Sod.Location = New System.Drawing.Point(4, 35)
        Me.Price_Sod.Max_Len = 15
        Me.Price_Sod.Name = "Price_Sod"
        Me.Price_Sod.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Sod.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Sod.Size = New System.Drawing.Size(432, 36)
        Me.Price_Sod.TabIndex = 1
        Me.Price_Sod.Text_Size = 333
        Me.Price_Sod.Value = "0"
        '
        'Price_Ojrat_SUM
        '
        Me.Price_Ojrat_SUM.BackColor = System.Drawing.Color.Empty
        Me.Price_Ojrat_SUM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Ojrat_SUM.Caption = "جمع اجرت/سود/ حق العمل:"
        Me.Price_Ojrat_SUM.Caption_Color = System.Drawing.Color.Maroon
        Me.Price_Ojrat_SUM.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Ojrat_SUM.ForeColor = System.Drawing.Color.Maroon
        Me.Price_Ojrat_SUM.IS_Validate = True
        Me.Price_Ojrat_SUM.Label_Size = 191
        Me.Price_Ojrat_SUM.Location = New System.Drawing.Point(4, 77)
        Me.Price_Ojrat_SUM.Max_Len = 15
        Me.Price_Ojrat_SUM.Name = "Price_Ojrat_SUM"
        Me.Price_Ojrat_SUM.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Ojrat_SUM.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Ojrat_SUM.Size = New System.Drawing.Size(432, 36)
        Me.Price_Ojrat_SUM.TabIndex = 3
        Me.Price_Ojrat_SUM.Text_Size = 241
        Me.Price_Ojrat_SUM.Value = "0"
        Me.Price_Ojrat_SUM.Z_ReadOnly = True
        '
        'Price_Hagh
        '
        Me.Price_Hagh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price_Hagh.BackColor = System.Drawing.Color.Empty
        Me.Price_Hagh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Hagh.Caption = "حق العمل:"
        Me.Price_Hagh.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Hagh.Label_Size = 83
        Me.Price_Hagh.Location = New System.Drawing.Point(451, 77)
        Me.Price_Hagh.Max_Len = 15
        Me.Price_Hagh.Name = "Price_Hagh"
        Me.Price_Hagh.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Hagh.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Hagh.Size = New System.Drawing.Size(432, 36)
        Me.Price_Hagh.TabIndex = 2
        Me.Price_Hagh.Text_Size = 349
        Me.Price_Hagh.Value = "0"
        '
        'SUM_Price
        '
        Me.SUM_Price.BackColor = System.Drawing.Color.Empty
        Me.SUM_Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SUM_Price.Caption = "مبلغ نهایی:"
        Me.SUM_Price.Caption_Color = System.Drawing.Color.Maroon
        Me.SUM_Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.SUM_Price.ForeColor = System.Drawing.Color.Maroon
        Me.SUM_Price.IS_Validate = True
        Me.SUM_Price.Label_Size = 87
        Me.SUM_Price.Location = New System.Drawing.Point(7, 129)
        Me.SUM_Price.Max_Len = 15
        Me.SUM_Price.Name = "SUM_Price"
        Me.SUM_Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.SUM_Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.SUM_Price.Size = New System.Drawing.Size(251, 36)
        Me.SUM_Price.TabIndex = 7
        Me.SUM_Price.Text_Size = 164
        Me.SUM_Price.Value = "0"
        Me.SUM_Price.Z_ReadOnly = True
        '
        'Tax_Price
        '
        Me.Tax_Price.BackColor = System.Drawing.Color.Empty
        Me.Tax_Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Price.Caption = "مبلغ مالیات ارزش افزوده:"
        Me.Tax_Price.Caption_Color = System.Drawing.Color.Maroon
        Me.Tax_Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Price.ForeColor = System.Drawing.Color.Maroon
        Me.Tax_Price.IS_Validate = True
        Me.Tax_Price.Label_Size = 180
        Me.Tax_Price.Location = New System.Drawing.Point(264, 129)
        Me.Tax_Price.Max_Len = 15
        Me.Tax_Price.Name = "Tax_Price"
        Me.Tax_Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Tax_Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Price.Size = New System.Drawing.Size(346, 36)
        Me.Tax_Price.TabIndex = 6
        Me.Tax_Price.Text_Size = 166
        Me.Tax_Price.Value = "0"
        Me.Tax_Price.Z_ReadOnly = True
        '
        'Tax_Rate
        '
        Me.Tax_Rate.BackColor = System.Drawing.Color.Empty
        Me.Tax_Rate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Rate.Caption = "نرخ مالیات:"
        Me.Tax_Rate.Caption_Color = System.Drawing.Color.Maroon
        Me.Tax_Rate.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Rate.ForeColor = System.Drawing.Color.Maroon
        Me.Tax_Rate.IS_Validate = True
        Me.Tax_Rate.Label_Size = 95
        Me.Tax_Rate.Location = New System.Drawing.Point(617, 129)
        Me.Tax_Rate.Max_Len = 15
        Me.Tax_Rate.Name = "Tax_Rate"
        Me.Tax_Rate.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Tax_Rate.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Rate.Size = New System.Drawing.Size(272, 36)
        Me.Tax_Rate.TabIndex = 5
        Me.Tax_Rate.Text_Size = 177
        Me.Tax_Rate.Value = "0"
        Me.Tax_Rate.Z_ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Tax_Type_Other1)
        Me.GroupBox2.Controls.Add(Me.Tax_Rate_Other2)
        Me.GroupBox2.Controls.Add(Me.Tax_Price_Other1)
        Me.GroupBox2.Controls.Add(Me.Tax_Price_Other2)
        Me.GroupBox2.Controls.Add(Me.Tax_Type_Other2)
        Me.GroupBox2.Controls.Add(Me.Tax_Rate_Other1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 309)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(887, 128)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "سایر مالیات و عوارض"
        Me.GroupBox2.Visible = False
        '
        'Tax_Type_Other1
        '
        Me.Tax_Type_Other1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tax_Type_Other1.BackColor = System.Drawing.Color.Empty
        Me.Tax_Type_Other1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Type_Other1.Caption = "موضوع سایر مالیات و عوارض:"
        Me.Tax_Type_Other1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Type_Other1.Label_Size = 204
        Me.Tax_Type_Other1.Location = New System.Drawing.Point(403, 35)
        Me.Tax_Type_Other1.Max_Len = 100
        Me.Tax_Type_Other1.Name = "Tax_Type_Other1"
        Me.Tax_Type_Other1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Type_Other1.Size = New System.Drawing.Size(480, 36)
        Me.Tax_Type_Other1.TabIndex = 0
        Me.Tax_Type_Other1.Text_Size = 276
        Me.Tax_Type_Other1.Value = ""
        '
        'Tax_Rate_Other2
        '
        Me.Tax_Rate_Other2.BackColor = System.Drawing.Color.Empty
        Me.Tax_Rate_Other2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Rate_Other2.Caption = "نرخ:"
        Me.Tax_Rate_Other2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Rate_Other2.Label_Size = 51
        Me.Tax_Rate_Other2.Location = New System.Drawing.Point(259, 77)
        Me.Tax_Rate_Other2.Max_Len = 15
        Me.Tax_Rate_Other2.Name = "Tax_Rate_Other2"
        Me.Tax_Rate_Other2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_DoublePoint
        Me.Tax_Rate_Other2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Rate_Other2.Size = New System.Drawing.Size(138, 36)
        Me.Tax_Rate_Other2.TabIndex = 4
        Me.Tax_Rate_Other2.Text_Size = 87
        Me.Tax_Rate_Other2.Value = "0"
        '
        'Tax_Price_Other1
        '
        Me.Tax_Price_Other1.BackColor = System.Drawing.Color.Empty
        Me.Tax_Price_Other1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Price_Other1.Caption = "مبلغ:"
        Me.Tax_Price_Other1.Caption_Color = System.Drawing.Color.Maroon
        Me.Tax_Price_Other1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Price_Other1.ForeColor = System.Drawing.Color.Maroon
        Me.Tax_Price_Other1.IS_Validate = True
        Me.Tax_Price_Other1.Label_Size = 52
        Me.Tax_Price_Other1.Location = New System.Drawing.Point(4, 35)
        Me.Tax_Price_Other1.Max_Len = 15
        Me.Tax_Price_Other1.Name = "Tax_Price_Other1"
        Me.Tax_Price_Other1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Tax_Price_Other1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Price_Other1.Size = New System.Drawing.Size(249, 36)
        Me.Tax_Price_Other1.TabIndex = 2
        Me.Tax_Price_Other1.Text_Size = 197
        Me.Tax_Price_Other1.Value = "0"
        Me.Tax_Price_Other1.Z_ReadOnly = True
        '
        'Tax_Price_Other2
        '
        Me.Tax_Price_Other2.BackColor = System.Drawing.Color.Empty
        Me.Tax_Price_Other2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Price_Other2.Caption = "مبلغ:"
        Me.Tax_Price_Other2.Caption_Color = System.Drawing.Color.Maroon
        Me.Tax_Price_Other2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Price_Other2.ForeColor = System.Drawing.Color.Maroon
        Me.Tax_Price_Other2.IS_Validate = True
        Me.Tax_Price_Other2.Label_Size = 52
        Me.Tax_Price_Other2.Location = New System.Drawing.Point(4, 77)
        Me.Tax_Price_Other2.Max_Len = 15
        Me.Tax_Price_Other2.Name = "Tax_Price_Other2"
        Me.Tax_Price_Other2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Tax_Price_Other2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Price_Other2.Size = New System.Drawing.Size(249, 36)
        Me.Tax_Price_Other2.TabIndex = 5
        Me.Tax_Price_Other2.Text_Size = 197
        Me.Tax_Price_Other2.Value = "0"
        Me.Tax_Price_Other2.Z_ReadOnly = True
        '
        'Tax_Type_Other2
        '
        Me.Tax_Type_Other2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tax_Type_Other2.BackColor = System.Drawing.Color.Empty
        Me.Tax_Type_Other2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Type_Other2.Caption = "موضوع سایر وجوه قانونی:"
        Me.Tax_Type_Other2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Type_Other2.Label_Size = 179
        Me.Tax_Type_Other2.Location = New System.Drawing.Point(403, 77)
        Me.Tax_Type_Other2.Max_Len = 100
        Me.Tax_Type_Other2.Name = "Tax_Type_Other2"
        Me.Tax_Type_Other2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Type_Other2.Size = New System.Drawing.Size(480, 36)
        Me.Tax_Type_Other2.TabIndex = 3
        Me.Tax_Type_Other2.Text_Size = 301
        Me.Tax_Type_Other2.Value = ""
        '
        'Tax_Rate_Other1
        '
        Me.Tax_Rate_Other1.BackColor = System.Drawing.Color.Empty
        Me.Tax_Rate_Other1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Tax_Rate_Other1.Caption = "نرخ:"
        Me.Tax_Rate_Other1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Tax_Rate_Other1.Label_Size = 51
        Me.Tax_Rate_Other1.Location = New System.Drawing.Point(259, 35)
        Me.Tax_Rate_Other1.Max_Len = 15
        Me.Tax_Rate_Other1.Name = "Tax_Rate_Other1"
        Me.Tax_Rate_Other1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_DoublePoint
        Me.Tax_Rate_Other1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Tax_Rate_Other1.Size = New System.Drawing.Size(138, 36)
        Me.Tax_Rate_Other1.TabIndex = 1
        Me.Tax_Rate_Other1.Text_Size = 87
        Me.Tax_Rate_Other1.Value = "0"
        '
        'GRP_DTL_Arzi
        '
        Me.GRP_DTL_Arzi.Controls.Add(Me.Price_ArzSSCV)
        Me.GRP_DTL_Arzi.Controls.Add(Me.Price_ArzSSRV)
        Me.GRP_DTL_Arzi.Controls.Add(Me.Vazn)
        Me.GRP_DTL_Arzi.Controls.Add(Me.Price_Arz)
        Me.GRP_DTL_Arzi.Controls.Add(Me.Price_ArzTabdil)
        Me.GRP_DTL_Arzi.Controls.Add(Me.Arz_type)
        Me.GRP_DTL_Arzi.Location = New System.Drawing.Point(5, 176)
        Me.GRP_DTL_Arzi.Name = "GRP_DTL_Arzi"
        Me.GRP_DTL_Arzi.Size = New System.Drawing.Size(887, 127)
        Me.GRP_DTL_Arzi.TabIndex = 7
        Me.GRP_DTL_Arzi.TabStop = False
        Me.GRP_DTL_Arzi.Text = "جدول مبالغ ارزی"
        Me.GRP_DTL_Arzi.Visible = False
        '
        'Price_Arz
        '
        Me.Price_Arz.BackColor = System.Drawing.Color.Empty
        Me.Price_Arz.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Arz.Caption = "میزان ارز:"
        Me.Price_Arz.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Arz.Label_Size = 81
        Me.Price_Arz.Location = New System.Drawing.Point(612, 35)
        Me.Price_Arz.Max_Len = 15
        Me.Price_Arz.Name = "Price_Arz"
        Me.Price_Arz.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Arz.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Arz.Size = New System.Drawing.Size(272, 36)
        Me.Price_Arz.TabIndex = 0
        Me.Price_Arz.Text_Size = 191
        Me.Price_Arz.Value = "0"
        '
        'Price_ArzTabdil
        '
        Me.Price_ArzTabdil.BackColor = System.Drawing.Color.Empty
        Me.Price_ArzTabdil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_ArzTabdil.Caption = "نرخ برابری ارز با ریال:"
        Me.Price_ArzTabdil.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_ArzTabdil.Label_Size = 158
        Me.Price_ArzTabdil.Location = New System.Drawing.Point(259, 35)
        Me.Price_ArzTabdil.Max_Len = 10
        Me.Price_ArzTabdil.Name = "Price_ArzTabdil"
        Me.Price_ArzTabdil.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_DoublePoint
        Me.Price_ArzTabdil.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_ArzTabdil.Size = New System.Drawing.Size(346, 36)
        Me.Price_ArzTabdil.TabIndex = 1
        Me.Price_ArzTabdil.Text_Size = 188
        Me.Price_ArzTabdil.Value = "0"
        '
        'Arz_type
        '
        Me.Arz_type.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Arz_type.BackColor = System.Drawing.Color.Empty
        Me.Arz_type.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Arz_type.Caption = "نوع ارز:"
        Me.Arz_type.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Arz_type.Label_Size = 67
        Me.Arz_type.Location = New System.Drawing.Point(4, 35)
        Me.Arz_type.Max_Len = 100
        Me.Arz_type.Name = "Arz_type"
        Me.Arz_type.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Arz_type.Size = New System.Drawing.Size(249, 36)
        Me.Arz_type.TabIndex = 2
        Me.Arz_type.Text_Size = 182
        Me.Arz_type.Value = ""
        '
        'Price_Dis
        '
        Me.Price_Dis.BackColor = System.Drawing.Color.Empty
        Me.Price_Dis.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Dis.Caption = "مبلغ تخفیف:"
        Me.Price_Dis.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Dis.Label_Size = 98
        Me.Price_Dis.Location = New System.Drawing.Point(7, 76)
        Me.Price_Dis.Max_Len = 15
        Me.Price_Dis.Name = "Price_Dis"
        Me.Price_Dis.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_Dis.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Dis.Size = New System.Drawing.Size(249, 36)
        Me.Price_Dis.TabIndex = 4
        Me.Price_Dis.Text_Size = 151
        Me.Price_Dis.Value = "0"
        '
        'Price
        '
        Me.Price.BackColor = System.Drawing.Color.Empty
        Me.Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price.Caption = "مبلغ واحد:"
        Me.Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price.IS_Validate = True
        Me.Price.Label_Size = 85
        Me.Price.Location = New System.Drawing.Point(391, 76)
        Me.Price.Max_Len = 15
        Me.Price.Name = "Price"
        Me.Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price.Size = New System.Drawing.Size(219, 36)
        Me.Price.TabIndex = 2
        Me.Price.Text_Size = 134
        Me.Price.Validate_Visible = True
        Me.Price.Value = "0"
        '
        'Num_Factor
        '
        Me.Num_Factor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Num_Factor.BackColor = System.Drawing.Color.Empty
        Me.Num_Factor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Num_Factor.Caption = "مقدار:"
        Me.Num_Factor.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Num_Factor.IS_Validate = True
        Me.Num_Factor.Label_Size = 62
        Me.Num_Factor.Location = New System.Drawing.Point(262, 76)
        Me.Num_Factor.Max_Len = 7
        Me.Num_Factor.Name = "Num_Factor"
        Me.Num_Factor.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_DoublePoint
        Me.Num_Factor.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Num_Factor.Size = New System.Drawing.Size(123, 36)
        Me.Num_Factor.TabIndex = 3
        Me.Num_Factor.Text_Size = 61
        Me.Num_Factor.Validate_Visible = True
        Me.Num_Factor.Value = "0"
        '
        'Vazn
        '
        Me.Vazn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Vazn.BackColor = System.Drawing.Color.Empty
        Me.Vazn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Vazn.Caption = "وزن خالص:"
        Me.Vazn.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Vazn.Label_Size = 91
        Me.Vazn.Location = New System.Drawing.Point(612, 77)
        Me.Vazn.Max_Len = 7
        Me.Vazn.Name = "Vazn"
        Me.Vazn.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_DoublePoint
        Me.Vazn.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Vazn.Size = New System.Drawing.Size(269, 36)
        Me.Vazn.TabIndex = 4
        Me.Vazn.Text_Size = 178
        Me.Vazn.Value = "0"
        '
        'Price_ArzSSRV
        '
        Me.Price_ArzSSRV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price_ArzSSRV.BackColor = System.Drawing.Color.Empty
        Me.Price_ArzSSRV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_ArzSSRV.Caption = "ارزش ریالی کالا:"
        Me.Price_ArzSSRV.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_ArzSSRV.Label_Size = 120
        Me.Price_ArzSSRV.Location = New System.Drawing.Point(259, 77)
        Me.Price_ArzSSRV.Max_Len = 15
        Me.Price_ArzSSRV.Name = "Price_ArzSSRV"
        Me.Price_ArzSSRV.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_ArzSSRV.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_ArzSSRV.Size = New System.Drawing.Size(346, 36)
        Me.Price_ArzSSRV.TabIndex = 5
        Me.Price_ArzSSRV.Text_Size = 226
        Me.Price_ArzSSRV.Value = "0"
        '
        'Price_ArzSSCV
        '
        Me.Price_ArzSSCV.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Price_ArzSSCV.BackColor = System.Drawing.Color.Empty
        Me.Price_ArzSSCV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_ArzSSCV.Caption = "ارزش ارزی کالا:"
        Me.Price_ArzSSCV.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_ArzSSCV.Label_Size = 118
        Me.Price_ArzSSCV.Location = New System.Drawing.Point(6, 77)
        Me.Price_ArzSSCV.Max_Len = 15
        Me.Price_ArzSSCV.Name = "Price_ArzSSCV"
        Me.Price_ArzSSCV.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Price_ArzSSCV.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_ArzSSCV.Size = New System.Drawing.Size(249, 36)
        Me.Price_ArzSSCV.TabIndex = 6
        Me.Price_ArzSSCV.Text_Size = 131
        Me.Price_ArzSSCV.Value = "0"
        '
        'Form_W_Faktoritems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(901, 695)
        Me.Controls.Add(Me.GroupBox3)
        Me.Name = "Form_W_Faktoritems"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox3, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GRP_DTL_Arzi.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents GRP_DTL_Arzi As ERP.Tools.GroupBox
    Friend WithEvents Price_Arz As ERP.Tools.UC_TextBox
    Friend WithEvents Price_ArzTabdil As ERP.Tools.UC_TextBox
    Friend WithEvents Arz_type As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Type_Other2 As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Price_Other1 As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Type_Other1 As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Dis As ERP.Tools.UC_TextBox
    Friend WithEvents Price As ERP.Tools.UC_TextBox
    Friend WithEvents Num_Factor As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Rate_Other1 As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Rate_Other2 As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Price_Other2 As ERP.Tools.UC_TextBox
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents SUM_Price As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Price As ERP.Tools.UC_TextBox
    Friend WithEvents Tax_Rate As ERP.Tools.UC_TextBox
    Friend WithEvents GroupBox4 As ERP.Tools.GroupBox
    Friend WithEvents Price_Ojrat As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Sod As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Ojrat_SUM As ERP.Tools.UC_TextBox
    Friend WithEvents Price_Hagh As ERP.Tools.UC_TextBox
    Friend WithEvents PeymanCode As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_Product As UC_SH
    Friend WithEvents Code_P_MeasurementUnits As UC_SH
    Friend WithEvents Vazn As ERP.Tools.UC_TextBox
    Friend WithEvents Price_ArzSSRV As ERP.Tools.UC_TextBox
    Friend WithEvents Price_ArzSSCV As ERP.Tools.UC_TextBox
End Class
