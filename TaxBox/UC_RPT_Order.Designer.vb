<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_RPT_Order
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Time_2 = New ERP.Tools.UC_TextBox()
        Me.Time_1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Time = New TaxBox.Checkbox()
        Me.List_User = New TaxBox.UC_List_Multi()
        Me.List_Store = New TaxBox.UC_List_Multi()
        Me.Discount_Description = New ERP.Tools.UC_TextBox()
        Me.CHB_Discount_Description = New TaxBox.Checkbox()
        Me.Code_Size2 = New ERP.Tools.UC_TextBox()
        Me.Code_Size1 = New ERP.Tools.UC_TextBox()
        Me.Code_P_Color2 = New ERP.Tools.UC_TextBox()
        Me.Code_P_Color1 = New ERP.Tools.UC_TextBox()
        Me.PriceAmount2 = New ERP.Tools.UC_TextBox()
        Me.PriceAmount1 = New ERP.Tools.UC_TextBox()
        Me.CHB_PriceAmount = New TaxBox.Checkbox()
        Me.ExtraDiscount2 = New ERP.Tools.UC_TextBox()
        Me.ExtraDiscount1 = New ERP.Tools.UC_TextBox()
        Me.CHB_ExtraDiscount = New TaxBox.Checkbox()
        Me.Discount2 = New ERP.Tools.UC_TextBox()
        Me.Discount1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Discount = New TaxBox.Checkbox()
        Me.UnitPrice2 = New ERP.Tools.UC_TextBox()
        Me.UnitPrice1 = New ERP.Tools.UC_TextBox()
        Me.CHB_UnitPrice = New TaxBox.Checkbox()
        Me.Quantity2 = New ERP.Tools.UC_TextBox()
        Me.Quantity1 = New ERP.Tools.UC_TextBox()
        Me.CHB_Quantity = New TaxBox.Checkbox()
        Me.DiscountCard2 = New ERP.Tools.UC_TextBox()
        Me.DiscountCard1 = New ERP.Tools.UC_TextBox()
        Me.CHB_DiscountCard = New TaxBox.Checkbox()
        Me.PaymentPOS2 = New ERP.Tools.UC_TextBox()
        Me.PaymentPOS1 = New ERP.Tools.UC_TextBox()
        Me.CHB_PaymentPOS = New TaxBox.Checkbox()
        Me.PaymentCash2 = New ERP.Tools.UC_TextBox()
        Me.PaymentCash1 = New ERP.Tools.UC_TextBox()
        Me.CHB_PaymentCash = New TaxBox.Checkbox()
        Me.OrderTotal2 = New ERP.Tools.UC_TextBox()
        Me.OrderTotal1 = New ERP.Tools.UC_TextBox()
        Me.CHB_OrderTotal = New TaxBox.Checkbox()
        Me.OrderDiscount2 = New ERP.Tools.UC_TextBox()
        Me.OrderDiscount1 = New ERP.Tools.UC_TextBox()
        Me.CHB_OrderDiscount = New TaxBox.Checkbox()
        Me.Mobile = New ERP.Tools.UC_TextBox()
        Me.CHB_Mobile = New TaxBox.Checkbox()
        Me.OrderSubTotalDiscount2 = New ERP.Tools.UC_TextBox()
        Me.OrderSubTotalDiscount1 = New ERP.Tools.UC_TextBox()
        Me.CHB_OrderSubTotalDiscount = New TaxBox.Checkbox()
        Me.UC_Date2 = New TaxBox.UC_Date()
        Me.UC_Date1 = New TaxBox.UC_Date()
        Me.CHB_Date = New TaxBox.Checkbox()
        Me.OrderSubtotal2 = New ERP.Tools.UC_TextBox()
        Me.OrderSubtotal1 = New ERP.Tools.UC_TextBox()
        Me.Code_Order2 = New ERP.Tools.UC_TextBox()
        Me.Code_Order1 = New ERP.Tools.UC_TextBox()
        Me.Gtin = New ERP.Tools.UC_TextBox()
        Me.Noe_Sanad = New TaxBox.UC_ComboBox()
        Me.CHB_User = New TaxBox.Checkbox()
        Me.CHB_Gtin = New TaxBox.Checkbox()
        Me.CHB_Noe_Sanad = New TaxBox.Checkbox()
        Me.CHB_Store = New TaxBox.Checkbox()
        Me.CHB_OrderSubtotal = New TaxBox.Checkbox()
        Me.CHB_Code_Order = New TaxBox.Checkbox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.Time_2)
        Me.Panel1.Controls.Add(Me.Time_1)
        Me.Panel1.Controls.Add(Me.CHB_Time)
        Me.Panel1.Controls.Add(Me.List_User)
        Me.Panel1.Controls.Add(Me.List_Store)
        Me.Panel1.Controls.Add(Me.Discount_Description)
        Me.Panel1.Controls.Add(Me.CHB_Discount_Description)
        Me.Panel1.Controls.Add(Me.Code_Size2)
        Me.Panel1.Controls.Add(Me.Code_Size1)
        Me.Panel1.Controls.Add(Me.Code_P_Color2)
        Me.Panel1.Controls.Add(Me.Code_P_Color1)
        Me.Panel1.Controls.Add(Me.PriceAmount2)
        Me.Panel1.Controls.Add(Me.PriceAmount1)
        Me.Panel1.Controls.Add(Me.CHB_PriceAmount)
        Me.Panel1.Controls.Add(Me.ExtraDiscount2)
        Me.Panel1.Controls.Add(Me.ExtraDiscount1)
        Me.Panel1.Controls.Add(Me.CHB_ExtraDiscount)
        Me.Panel1.Controls.Add(Me.Discount2)
        Me.Panel1.Controls.Add(Me.Discount1)
        Me.Panel1.Controls.Add(Me.CHB_Discount)
        Me.Panel1.Controls.Add(Me.UnitPrice2)
        Me.Panel1.Controls.Add(Me.UnitPrice1)
        Me.Panel1.Controls.Add(Me.CHB_UnitPrice)
        Me.Panel1.Controls.Add(Me.Quantity2)
        Me.Panel1.Controls.Add(Me.Quantity1)
        Me.Panel1.Controls.Add(Me.CHB_Quantity)
        Me.Panel1.Controls.Add(Me.DiscountCard2)
        Me.Panel1.Controls.Add(Me.DiscountCard1)
        Me.Panel1.Controls.Add(Me.CHB_DiscountCard)
        Me.Panel1.Controls.Add(Me.PaymentPOS2)
        Me.Panel1.Controls.Add(Me.PaymentPOS1)
        Me.Panel1.Controls.Add(Me.CHB_PaymentPOS)
        Me.Panel1.Controls.Add(Me.PaymentCash2)
        Me.Panel1.Controls.Add(Me.PaymentCash1)
        Me.Panel1.Controls.Add(Me.CHB_PaymentCash)
        Me.Panel1.Controls.Add(Me.OrderTotal2)
        Me.Panel1.Controls.Add(Me.OrderTotal1)
        Me.Panel1.Controls.Add(Me.CHB_OrderTotal)
        Me.Panel1.Controls.Add(Me.OrderDiscount2)
        Me.Panel1.Controls.Add(Me.OrderDiscount1)
        Me.Panel1.Controls.Add(Me.CHB_OrderDiscount)
        Me.Panel1.Controls.Add(Me.Mobile)
        Me.Panel1.Controls.Add(Me.CHB_Mobile)
        Me.Panel1.Controls.Add(Me.OrderSubTotalDiscount2)
        Me.Panel1.Controls.Add(Me.OrderSubTotalDiscount1)
        Me.Panel1.Controls.Add(Me.CHB_OrderSubTotalDiscount)
        Me.Panel1.Controls.Add(Me.UC_Date2)
        Me.Panel1.Controls.Add(Me.UC_Date1)
        Me.Panel1.Controls.Add(Me.CHB_Date)
        Me.Panel1.Controls.Add(Me.OrderSubtotal2)
        Me.Panel1.Controls.Add(Me.OrderSubtotal1)
        Me.Panel1.Controls.Add(Me.Code_Order2)
        Me.Panel1.Controls.Add(Me.Code_Order1)
        Me.Panel1.Controls.Add(Me.Gtin)
        Me.Panel1.Controls.Add(Me.Noe_Sanad)
        Me.Panel1.Controls.Add(Me.CHB_User)
        Me.Panel1.Controls.Add(Me.CHB_Gtin)
        Me.Panel1.Controls.Add(Me.CHB_Noe_Sanad)
        Me.Panel1.Controls.Add(Me.CHB_Store)
        Me.Panel1.Controls.Add(Me.CHB_OrderSubtotal)
        Me.Panel1.Controls.Add(Me.CHB_Code_Order)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.TabIndex = 0
        '
        'Time_2
        '
        Me.Time_2.BackColor = System.Drawing.Color.Empty
        Me.Time_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Time_2.Caption = "تا:"
        Me.Time_2.Enabled = False
        Me.Time_2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Time_2.IS_Validate = True
        Me.Time_2.Label_Size = 35
        Me.Time_2.Location = New System.Drawing.Point(3, 1096)
        Me.Time_2.Max_Len = 5
        Me.Time_2.Name = "Time_2"
        Me.Time_2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Time_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Time_2.Size = New System.Drawing.Size(132, 36)
        Me.Time_2.TabIndex = 69
        Me.Time_2.Text_Size = 97
        Me.Time_2.Value = "24"
        '
        'Time_1
        '
        Me.Time_1.BackColor = System.Drawing.Color.Empty
        Me.Time_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Time_1.Caption = "از:"
        Me.Time_1.Enabled = False
        Me.Time_1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Time_1.IS_Validate = True
        Me.Time_1.Label_Size = 36
        Me.Time_1.Location = New System.Drawing.Point(135, 1096)
        Me.Time_1.Max_Len = 5
        Me.Time_1.Name = "Time_1"
        Me.Time_1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Time_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Time_1.Size = New System.Drawing.Size(132, 36)
        Me.Time_1.TabIndex = 68
        Me.Time_1.Text_Size = 96
        Me.Time_1.Value = "0"
        '
        'CHB_Time
        '
        Me.CHB_Time.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Time.Location = New System.Drawing.Point(273, 1098)
        Me.CHB_Time.Name = "CHB_Time"
        Me.CHB_Time.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Time.TabIndex = 67
        Me.CHB_Time.Text = "ساعت فاکتور:"
        Me.CHB_Time.UseVisualStyleBackColor = False
        Me.CHB_Time.Value = 0
        '
        'List_User
        '
        Me.List_User.Caption = "کاربر:"
        Me.List_User.Caption_Visible = False
        Me.List_User.Enabled = False
        Me.List_User.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_User.Label_Size = 0
        Me.List_User.Location = New System.Drawing.Point(3, 99)
        Me.List_User.Name = "List_User"
        Me.List_User.Size = New System.Drawing.Size(264, 36)
        Me.List_User.TabIndex = 65
        Me.List_User.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.ND_User
        Me.List_User.Text_Size = 228
        Me.List_User.Value = Nothing
        '
        'List_Store
        '
        Me.List_Store.Caption = "شعبه:"
        Me.List_Store.Caption_Visible = False
        Me.List_Store.Enabled = False
        Me.List_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Store.Label_Size = 0
        Me.List_Store.Location = New System.Drawing.Point(3, 54)
        Me.List_Store.Name = "List_Store"
        Me.List_Store.Size = New System.Drawing.Size(264, 36)
        Me.List_Store.TabIndex = 64
        Me.List_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.ND_Store
        Me.List_Store.Text_Size = 228
        Me.List_Store.Value = Nothing
        '
        'Discount_Description
        '
        Me.Discount_Description.BackColor = System.Drawing.Color.Empty
        Me.Discount_Description.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Discount_Description.Caption = "توضیحات:"
        Me.Discount_Description.Caption_Visible = False
        Me.Discount_Description.Enabled = False
        Me.Discount_Description.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Discount_Description.Label_Size = 0
        Me.Discount_Description.Location = New System.Drawing.Point(3, 735)
        Me.Discount_Description.Max_Len = 50
        Me.Discount_Description.Name = "Discount_Description"
        Me.Discount_Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Discount_Description.Size = New System.Drawing.Size(264, 36)
        Me.Discount_Description.TabIndex = 63
        Me.Discount_Description.Text_Size = 264
        Me.Discount_Description.Value = ""
        '
        'CHB_Discount_Description
        '
        Me.CHB_Discount_Description.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Discount_Description.Location = New System.Drawing.Point(273, 735)
        Me.CHB_Discount_Description.Name = "CHB_Discount_Description"
        Me.CHB_Discount_Description.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Discount_Description.TabIndex = 62
        Me.CHB_Discount_Description.Text = "علت معیوبی:"
        Me.CHB_Discount_Description.UseVisualStyleBackColor = False
        Me.CHB_Discount_Description.Value = 0
        '
        'Code_Size2
        '
        Me.Code_Size2.BackColor = System.Drawing.Color.Empty
        Me.Code_Size2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Size2.Caption = "تا:"
        Me.Code_Size2.Enabled = False
        Me.Code_Size2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Size2.IS_Validate = True
        Me.Code_Size2.Label_Size = 35
        Me.Code_Size2.Location = New System.Drawing.Point(3, 1050)
        Me.Code_Size2.Max_Len = 5
        Me.Code_Size2.Name = "Code_Size2"
        Me.Code_Size2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Code_Size2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Size2.Size = New System.Drawing.Size(132, 36)
        Me.Code_Size2.TabIndex = 61
        Me.Code_Size2.Text_Size = 97
        Me.Code_Size2.Value = "999"
        '
        'Code_Size1
        '
        Me.Code_Size1.BackColor = System.Drawing.Color.Empty
        Me.Code_Size1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Size1.Caption = "از:"
        Me.Code_Size1.Enabled = False
        Me.Code_Size1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Size1.IS_Validate = True
        Me.Code_Size1.Label_Size = 36
        Me.Code_Size1.Location = New System.Drawing.Point(135, 1050)
        Me.Code_Size1.Max_Len = 5
        Me.Code_Size1.Name = "Code_Size1"
        Me.Code_Size1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Code_Size1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Size1.Size = New System.Drawing.Size(132, 36)
        Me.Code_Size1.TabIndex = 60
        Me.Code_Size1.Text_Size = 96
        Me.Code_Size1.Value = "0"
        '
        'Code_P_Color2
        '
        Me.Code_P_Color2.BackColor = System.Drawing.Color.Empty
        Me.Code_P_Color2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_Color2.Caption = "تا:"
        Me.Code_P_Color2.Enabled = False
        Me.Code_P_Color2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_Color2.IS_Validate = True
        Me.Code_P_Color2.Label_Size = 35
        Me.Code_P_Color2.Location = New System.Drawing.Point(3, 1004)
        Me.Code_P_Color2.Max_Len = 5
        Me.Code_P_Color2.Name = "Code_P_Color2"
        Me.Code_P_Color2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Code_P_Color2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_P_Color2.Size = New System.Drawing.Size(132, 36)
        Me.Code_P_Color2.TabIndex = 58
        Me.Code_P_Color2.Text_Size = 97
        Me.Code_P_Color2.Value = "999"
        '
        'Code_P_Color1
        '
        Me.Code_P_Color1.BackColor = System.Drawing.Color.Empty
        Me.Code_P_Color1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_Color1.Caption = "از:"
        Me.Code_P_Color1.Enabled = False
        Me.Code_P_Color1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_Color1.IS_Validate = True
        Me.Code_P_Color1.Label_Size = 36
        Me.Code_P_Color1.Location = New System.Drawing.Point(135, 1004)
        Me.Code_P_Color1.Max_Len = 5
        Me.Code_P_Color1.Name = "Code_P_Color1"
        Me.Code_P_Color1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Code_P_Color1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_P_Color1.Size = New System.Drawing.Size(132, 36)
        Me.Code_P_Color1.TabIndex = 57
        Me.Code_P_Color1.Text_Size = 96
        Me.Code_P_Color1.Value = "0"
        '
        'PriceAmount2
        '
        Me.PriceAmount2.BackColor = System.Drawing.Color.Empty
        Me.PriceAmount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PriceAmount2.Caption = "تا:"
        Me.PriceAmount2.Enabled = False
        Me.PriceAmount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PriceAmount2.IS_Validate = True
        Me.PriceAmount2.Label_Size = 35
        Me.PriceAmount2.Location = New System.Drawing.Point(3, 959)
        Me.PriceAmount2.Max_Len = 15
        Me.PriceAmount2.Name = "PriceAmount2"
        Me.PriceAmount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PriceAmount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PriceAmount2.Size = New System.Drawing.Size(132, 36)
        Me.PriceAmount2.TabIndex = 55
        Me.PriceAmount2.Text_Size = 97
        Me.PriceAmount2.Value = "99999999"
        '
        'PriceAmount1
        '
        Me.PriceAmount1.BackColor = System.Drawing.Color.Empty
        Me.PriceAmount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PriceAmount1.Caption = "از:"
        Me.PriceAmount1.Enabled = False
        Me.PriceAmount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PriceAmount1.IS_Validate = True
        Me.PriceAmount1.Label_Size = 36
        Me.PriceAmount1.Location = New System.Drawing.Point(135, 959)
        Me.PriceAmount1.Max_Len = 15
        Me.PriceAmount1.Name = "PriceAmount1"
        Me.PriceAmount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PriceAmount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PriceAmount1.Size = New System.Drawing.Size(132, 36)
        Me.PriceAmount1.TabIndex = 54
        Me.PriceAmount1.Text_Size = 96
        Me.PriceAmount1.Value = "0"
        '
        'CHB_PriceAmount
        '
        Me.CHB_PriceAmount.BackColor = System.Drawing.Color.Transparent
        Me.CHB_PriceAmount.Location = New System.Drawing.Point(273, 961)
        Me.CHB_PriceAmount.Name = "CHB_PriceAmount"
        Me.CHB_PriceAmount.Size = New System.Drawing.Size(177, 33)
        Me.CHB_PriceAmount.TabIndex = 53
        Me.CHB_PriceAmount.Text = "مبلغ:"
        Me.CHB_PriceAmount.UseVisualStyleBackColor = False
        Me.CHB_PriceAmount.Value = 0
        '
        'ExtraDiscount2
        '
        Me.ExtraDiscount2.BackColor = System.Drawing.Color.Empty
        Me.ExtraDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraDiscount2.Caption = "تا:"
        Me.ExtraDiscount2.Enabled = False
        Me.ExtraDiscount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ExtraDiscount2.IS_Validate = True
        Me.ExtraDiscount2.Label_Size = 35
        Me.ExtraDiscount2.Location = New System.Drawing.Point(3, 914)
        Me.ExtraDiscount2.Max_Len = 5
        Me.ExtraDiscount2.Name = "ExtraDiscount2"
        Me.ExtraDiscount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.ExtraDiscount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ExtraDiscount2.Size = New System.Drawing.Size(132, 36)
        Me.ExtraDiscount2.TabIndex = 52
        Me.ExtraDiscount2.Text_Size = 97
        Me.ExtraDiscount2.Value = "99"
        '
        'ExtraDiscount1
        '
        Me.ExtraDiscount1.BackColor = System.Drawing.Color.Empty
        Me.ExtraDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ExtraDiscount1.Caption = "از:"
        Me.ExtraDiscount1.Enabled = False
        Me.ExtraDiscount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ExtraDiscount1.IS_Validate = True
        Me.ExtraDiscount1.Label_Size = 36
        Me.ExtraDiscount1.Location = New System.Drawing.Point(135, 914)
        Me.ExtraDiscount1.Max_Len = 5
        Me.ExtraDiscount1.Name = "ExtraDiscount1"
        Me.ExtraDiscount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.ExtraDiscount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ExtraDiscount1.Size = New System.Drawing.Size(132, 36)
        Me.ExtraDiscount1.TabIndex = 51
        Me.ExtraDiscount1.Text_Size = 96
        Me.ExtraDiscount1.Value = "0"
        '
        'CHB_ExtraDiscount
        '
        Me.CHB_ExtraDiscount.BackColor = System.Drawing.Color.Transparent
        Me.CHB_ExtraDiscount.Location = New System.Drawing.Point(273, 916)
        Me.CHB_ExtraDiscount.Name = "CHB_ExtraDiscount"
        Me.CHB_ExtraDiscount.Size = New System.Drawing.Size(177, 33)
        Me.CHB_ExtraDiscount.TabIndex = 50
        Me.CHB_ExtraDiscount.Text = "تخفیفات خاص:"
        Me.CHB_ExtraDiscount.UseVisualStyleBackColor = False
        Me.CHB_ExtraDiscount.Value = 0
        '
        'Discount2
        '
        Me.Discount2.BackColor = System.Drawing.Color.Empty
        Me.Discount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Discount2.Caption = "تا:"
        Me.Discount2.Enabled = False
        Me.Discount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Discount2.IS_Validate = True
        Me.Discount2.Label_Size = 35
        Me.Discount2.Location = New System.Drawing.Point(3, 869)
        Me.Discount2.Max_Len = 2
        Me.Discount2.Name = "Discount2"
        Me.Discount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Numeric
        Me.Discount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Discount2.Size = New System.Drawing.Size(132, 36)
        Me.Discount2.TabIndex = 49
        Me.Discount2.Text_Size = 97
        Me.Discount2.Value = "99"
        '
        'Discount1
        '
        Me.Discount1.BackColor = System.Drawing.Color.Empty
        Me.Discount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Discount1.Caption = "از:"
        Me.Discount1.Enabled = False
        Me.Discount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Discount1.IS_Validate = True
        Me.Discount1.Label_Size = 36
        Me.Discount1.Location = New System.Drawing.Point(135, 869)
        Me.Discount1.Max_Len = 2
        Me.Discount1.Name = "Discount1"
        Me.Discount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Numeric
        Me.Discount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Discount1.Size = New System.Drawing.Size(132, 36)
        Me.Discount1.TabIndex = 48
        Me.Discount1.Text_Size = 96
        Me.Discount1.Value = "0"
        '
        'CHB_Discount
        '
        Me.CHB_Discount.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Discount.Location = New System.Drawing.Point(273, 871)
        Me.CHB_Discount.Name = "CHB_Discount"
        Me.CHB_Discount.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Discount.TabIndex = 47
        Me.CHB_Discount.Text = "درصد تخفیف:"
        Me.CHB_Discount.UseVisualStyleBackColor = False
        Me.CHB_Discount.Value = 0
        '
        'UnitPrice2
        '
        Me.UnitPrice2.BackColor = System.Drawing.Color.Empty
        Me.UnitPrice2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UnitPrice2.Caption = "تا:"
        Me.UnitPrice2.Enabled = False
        Me.UnitPrice2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UnitPrice2.IS_Validate = True
        Me.UnitPrice2.Label_Size = 35
        Me.UnitPrice2.Location = New System.Drawing.Point(3, 824)
        Me.UnitPrice2.Max_Len = 15
        Me.UnitPrice2.Name = "UnitPrice2"
        Me.UnitPrice2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.UnitPrice2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.UnitPrice2.Size = New System.Drawing.Size(132, 36)
        Me.UnitPrice2.TabIndex = 46
        Me.UnitPrice2.Text_Size = 97
        Me.UnitPrice2.Value = "99999999"
        '
        'UnitPrice1
        '
        Me.UnitPrice1.BackColor = System.Drawing.Color.Empty
        Me.UnitPrice1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UnitPrice1.Caption = "از:"
        Me.UnitPrice1.Enabled = False
        Me.UnitPrice1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UnitPrice1.IS_Validate = True
        Me.UnitPrice1.Label_Size = 36
        Me.UnitPrice1.Location = New System.Drawing.Point(135, 824)
        Me.UnitPrice1.Max_Len = 15
        Me.UnitPrice1.Name = "UnitPrice1"
        Me.UnitPrice1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.UnitPrice1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.UnitPrice1.Size = New System.Drawing.Size(132, 36)
        Me.UnitPrice1.TabIndex = 45
        Me.UnitPrice1.Text_Size = 96
        Me.UnitPrice1.Value = "0"
        '
        'CHB_UnitPrice
        '
        Me.CHB_UnitPrice.BackColor = System.Drawing.Color.Transparent
        Me.CHB_UnitPrice.Location = New System.Drawing.Point(273, 826)
        Me.CHB_UnitPrice.Name = "CHB_UnitPrice"
        Me.CHB_UnitPrice.Size = New System.Drawing.Size(177, 33)
        Me.CHB_UnitPrice.TabIndex = 44
        Me.CHB_UnitPrice.Text = "مبلغ واحد:"
        Me.CHB_UnitPrice.UseVisualStyleBackColor = False
        Me.CHB_UnitPrice.Value = 0
        '
        'Quantity2
        '
        Me.Quantity2.BackColor = System.Drawing.Color.Empty
        Me.Quantity2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Quantity2.Caption = "تا:"
        Me.Quantity2.Enabled = False
        Me.Quantity2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Quantity2.IS_Validate = True
        Me.Quantity2.Label_Size = 35
        Me.Quantity2.Location = New System.Drawing.Point(3, 779)
        Me.Quantity2.Max_Len = 5
        Me.Quantity2.Name = "Quantity2"
        Me.Quantity2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Quantity2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Quantity2.Size = New System.Drawing.Size(132, 36)
        Me.Quantity2.TabIndex = 43
        Me.Quantity2.Text_Size = 97
        Me.Quantity2.Value = "99999"
        '
        'Quantity1
        '
        Me.Quantity1.BackColor = System.Drawing.Color.Empty
        Me.Quantity1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Quantity1.Caption = "از:"
        Me.Quantity1.Enabled = False
        Me.Quantity1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Quantity1.IS_Validate = True
        Me.Quantity1.Label_Size = 36
        Me.Quantity1.Location = New System.Drawing.Point(135, 779)
        Me.Quantity1.Max_Len = 5
        Me.Quantity1.Name = "Quantity1"
        Me.Quantity1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.GeneralNumeric
        Me.Quantity1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Quantity1.Size = New System.Drawing.Size(132, 36)
        Me.Quantity1.TabIndex = 42
        Me.Quantity1.Text_Size = 96
        Me.Quantity1.Value = "0"
        '
        'CHB_Quantity
        '
        Me.CHB_Quantity.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Quantity.Location = New System.Drawing.Point(273, 781)
        Me.CHB_Quantity.Name = "CHB_Quantity"
        Me.CHB_Quantity.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Quantity.TabIndex = 41
        Me.CHB_Quantity.Text = "تعداد:"
        Me.CHB_Quantity.UseVisualStyleBackColor = False
        Me.CHB_Quantity.Value = 0
        '
        'DiscountCard2
        '
        Me.DiscountCard2.BackColor = System.Drawing.Color.Empty
        Me.DiscountCard2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DiscountCard2.Caption = "تا:"
        Me.DiscountCard2.Enabled = False
        Me.DiscountCard2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DiscountCard2.IS_Validate = True
        Me.DiscountCard2.Label_Size = 35
        Me.DiscountCard2.Location = New System.Drawing.Point(3, 595)
        Me.DiscountCard2.Max_Len = 15
        Me.DiscountCard2.Name = "DiscountCard2"
        Me.DiscountCard2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.DiscountCard2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DiscountCard2.Size = New System.Drawing.Size(132, 36)
        Me.DiscountCard2.TabIndex = 35
        Me.DiscountCard2.Text_Size = 97
        Me.DiscountCard2.Value = "99999999"
        '
        'DiscountCard1
        '
        Me.DiscountCard1.BackColor = System.Drawing.Color.Empty
        Me.DiscountCard1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DiscountCard1.Caption = "از:"
        Me.DiscountCard1.Enabled = False
        Me.DiscountCard1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.DiscountCard1.IS_Validate = True
        Me.DiscountCard1.Label_Size = 36
        Me.DiscountCard1.Location = New System.Drawing.Point(135, 595)
        Me.DiscountCard1.Max_Len = 15
        Me.DiscountCard1.Name = "DiscountCard1"
        Me.DiscountCard1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.DiscountCard1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.DiscountCard1.Size = New System.Drawing.Size(132, 36)
        Me.DiscountCard1.TabIndex = 34
        Me.DiscountCard1.Text_Size = 96
        Me.DiscountCard1.Value = "0"
        '
        'CHB_DiscountCard
        '
        Me.CHB_DiscountCard.BackColor = System.Drawing.Color.Transparent
        Me.CHB_DiscountCard.Location = New System.Drawing.Point(273, 597)
        Me.CHB_DiscountCard.Name = "CHB_DiscountCard"
        Me.CHB_DiscountCard.Size = New System.Drawing.Size(177, 33)
        Me.CHB_DiscountCard.TabIndex = 33
        Me.CHB_DiscountCard.Text = "کارت تخفیف/بن:"
        Me.CHB_DiscountCard.UseVisualStyleBackColor = False
        Me.CHB_DiscountCard.Value = 0
        '
        'PaymentPOS2
        '
        Me.PaymentPOS2.BackColor = System.Drawing.Color.Empty
        Me.PaymentPOS2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentPOS2.Caption = "تا:"
        Me.PaymentPOS2.Enabled = False
        Me.PaymentPOS2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentPOS2.IS_Validate = True
        Me.PaymentPOS2.Label_Size = 35
        Me.PaymentPOS2.Location = New System.Drawing.Point(3, 551)
        Me.PaymentPOS2.Max_Len = 15
        Me.PaymentPOS2.Name = "PaymentPOS2"
        Me.PaymentPOS2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PaymentPOS2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentPOS2.Size = New System.Drawing.Size(132, 36)
        Me.PaymentPOS2.TabIndex = 32
        Me.PaymentPOS2.Text_Size = 97
        Me.PaymentPOS2.Value = "99999999"
        '
        'PaymentPOS1
        '
        Me.PaymentPOS1.BackColor = System.Drawing.Color.Empty
        Me.PaymentPOS1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentPOS1.Caption = "از:"
        Me.PaymentPOS1.Enabled = False
        Me.PaymentPOS1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentPOS1.IS_Validate = True
        Me.PaymentPOS1.Label_Size = 36
        Me.PaymentPOS1.Location = New System.Drawing.Point(135, 551)
        Me.PaymentPOS1.Max_Len = 15
        Me.PaymentPOS1.Name = "PaymentPOS1"
        Me.PaymentPOS1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PaymentPOS1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentPOS1.Size = New System.Drawing.Size(132, 36)
        Me.PaymentPOS1.TabIndex = 31
        Me.PaymentPOS1.Text_Size = 96
        Me.PaymentPOS1.Value = "0"
        '
        'CHB_PaymentPOS
        '
        Me.CHB_PaymentPOS.BackColor = System.Drawing.Color.Transparent
        Me.CHB_PaymentPOS.Location = New System.Drawing.Point(273, 553)
        Me.CHB_PaymentPOS.Name = "CHB_PaymentPOS"
        Me.CHB_PaymentPOS.Size = New System.Drawing.Size(177, 33)
        Me.CHB_PaymentPOS.TabIndex = 30
        Me.CHB_PaymentPOS.Text = "پرداخت POS:"
        Me.CHB_PaymentPOS.UseVisualStyleBackColor = False
        Me.CHB_PaymentPOS.Value = 0
        '
        'PaymentCash2
        '
        Me.PaymentCash2.BackColor = System.Drawing.Color.Empty
        Me.PaymentCash2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentCash2.Caption = "تا:"
        Me.PaymentCash2.Enabled = False
        Me.PaymentCash2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentCash2.IS_Validate = True
        Me.PaymentCash2.Label_Size = 35
        Me.PaymentCash2.Location = New System.Drawing.Point(3, 507)
        Me.PaymentCash2.Max_Len = 15
        Me.PaymentCash2.Name = "PaymentCash2"
        Me.PaymentCash2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PaymentCash2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentCash2.Size = New System.Drawing.Size(132, 36)
        Me.PaymentCash2.TabIndex = 29
        Me.PaymentCash2.Text_Size = 97
        Me.PaymentCash2.Value = "99999999"
        '
        'PaymentCash1
        '
        Me.PaymentCash1.BackColor = System.Drawing.Color.Empty
        Me.PaymentCash1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PaymentCash1.Caption = "از:"
        Me.PaymentCash1.Enabled = False
        Me.PaymentCash1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.PaymentCash1.IS_Validate = True
        Me.PaymentCash1.Label_Size = 36
        Me.PaymentCash1.Location = New System.Drawing.Point(135, 507)
        Me.PaymentCash1.Max_Len = 15
        Me.PaymentCash1.Name = "PaymentCash1"
        Me.PaymentCash1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.PaymentCash1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PaymentCash1.Size = New System.Drawing.Size(132, 36)
        Me.PaymentCash1.TabIndex = 28
        Me.PaymentCash1.Text_Size = 96
        Me.PaymentCash1.Value = "0"
        '
        'CHB_PaymentCash
        '
        Me.CHB_PaymentCash.BackColor = System.Drawing.Color.Transparent
        Me.CHB_PaymentCash.Location = New System.Drawing.Point(273, 509)
        Me.CHB_PaymentCash.Name = "CHB_PaymentCash"
        Me.CHB_PaymentCash.Size = New System.Drawing.Size(177, 33)
        Me.CHB_PaymentCash.TabIndex = 27
        Me.CHB_PaymentCash.Text = "پرداخت نقد:"
        Me.CHB_PaymentCash.UseVisualStyleBackColor = False
        Me.CHB_PaymentCash.Value = 0
        '
        'OrderTotal2
        '
        Me.OrderTotal2.BackColor = System.Drawing.Color.Empty
        Me.OrderTotal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderTotal2.Caption = "تا:"
        Me.OrderTotal2.Enabled = False
        Me.OrderTotal2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderTotal2.IS_Validate = True
        Me.OrderTotal2.Label_Size = 35
        Me.OrderTotal2.Location = New System.Drawing.Point(3, 463)
        Me.OrderTotal2.Max_Len = 15
        Me.OrderTotal2.Name = "OrderTotal2"
        Me.OrderTotal2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderTotal2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderTotal2.Size = New System.Drawing.Size(132, 36)
        Me.OrderTotal2.TabIndex = 26
        Me.OrderTotal2.Text_Size = 97
        Me.OrderTotal2.Value = "99999999"
        '
        'OrderTotal1
        '
        Me.OrderTotal1.BackColor = System.Drawing.Color.Empty
        Me.OrderTotal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderTotal1.Caption = "از:"
        Me.OrderTotal1.Enabled = False
        Me.OrderTotal1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderTotal1.IS_Validate = True
        Me.OrderTotal1.Label_Size = 36
        Me.OrderTotal1.Location = New System.Drawing.Point(135, 463)
        Me.OrderTotal1.Max_Len = 15
        Me.OrderTotal1.Name = "OrderTotal1"
        Me.OrderTotal1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderTotal1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderTotal1.Size = New System.Drawing.Size(132, 36)
        Me.OrderTotal1.TabIndex = 25
        Me.OrderTotal1.Text_Size = 96
        Me.OrderTotal1.Value = "0"
        '
        'CHB_OrderTotal
        '
        Me.CHB_OrderTotal.BackColor = System.Drawing.Color.Transparent
        Me.CHB_OrderTotal.Location = New System.Drawing.Point(273, 465)
        Me.CHB_OrderTotal.Name = "CHB_OrderTotal"
        Me.CHB_OrderTotal.Size = New System.Drawing.Size(177, 33)
        Me.CHB_OrderTotal.TabIndex = 24
        Me.CHB_OrderTotal.Text = "مبلغ قابل پرداخت:"
        Me.CHB_OrderTotal.UseVisualStyleBackColor = False
        Me.CHB_OrderTotal.Value = 0
        '
        'OrderDiscount2
        '
        Me.OrderDiscount2.BackColor = System.Drawing.Color.Empty
        Me.OrderDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderDiscount2.Caption = "تا:"
        Me.OrderDiscount2.Enabled = False
        Me.OrderDiscount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderDiscount2.IS_Validate = True
        Me.OrderDiscount2.Label_Size = 35
        Me.OrderDiscount2.Location = New System.Drawing.Point(3, 419)
        Me.OrderDiscount2.Max_Len = 15
        Me.OrderDiscount2.Name = "OrderDiscount2"
        Me.OrderDiscount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderDiscount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderDiscount2.Size = New System.Drawing.Size(132, 36)
        Me.OrderDiscount2.TabIndex = 23
        Me.OrderDiscount2.Text_Size = 97
        Me.OrderDiscount2.Value = "99999999"
        '
        'OrderDiscount1
        '
        Me.OrderDiscount1.BackColor = System.Drawing.Color.Empty
        Me.OrderDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderDiscount1.Caption = "از:"
        Me.OrderDiscount1.Enabled = False
        Me.OrderDiscount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderDiscount1.IS_Validate = True
        Me.OrderDiscount1.Label_Size = 36
        Me.OrderDiscount1.Location = New System.Drawing.Point(135, 419)
        Me.OrderDiscount1.Max_Len = 15
        Me.OrderDiscount1.Name = "OrderDiscount1"
        Me.OrderDiscount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderDiscount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderDiscount1.Size = New System.Drawing.Size(132, 36)
        Me.OrderDiscount1.TabIndex = 22
        Me.OrderDiscount1.Text_Size = 96
        Me.OrderDiscount1.Value = "0"
        '
        'CHB_OrderDiscount
        '
        Me.CHB_OrderDiscount.BackColor = System.Drawing.Color.Transparent
        Me.CHB_OrderDiscount.Location = New System.Drawing.Point(273, 421)
        Me.CHB_OrderDiscount.Name = "CHB_OrderDiscount"
        Me.CHB_OrderDiscount.Size = New System.Drawing.Size(177, 33)
        Me.CHB_OrderDiscount.TabIndex = 21
        Me.CHB_OrderDiscount.Text = "تخفیف:"
        Me.CHB_OrderDiscount.UseVisualStyleBackColor = False
        Me.CHB_OrderDiscount.Value = 0
        '
        'Mobile
        '
        Me.Mobile.BackColor = System.Drawing.Color.Empty
        Me.Mobile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Mobile.Caption = "توضیحات:"
        Me.Mobile.Caption_Visible = False
        Me.Mobile.Enabled = False
        Me.Mobile.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Mobile.Label_Size = 0
        Me.Mobile.Location = New System.Drawing.Point(3, 195)
        Me.Mobile.Max_Len = 50
        Me.Mobile.Name = "Mobile"
        Me.Mobile.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Mobile.Size = New System.Drawing.Size(264, 36)
        Me.Mobile.TabIndex = 9
        Me.Mobile.Text_Size = 264
        Me.Mobile.Value = ""
        '
        'CHB_Mobile
        '
        Me.CHB_Mobile.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Mobile.Location = New System.Drawing.Point(273, 195)
        Me.CHB_Mobile.Name = "CHB_Mobile"
        Me.CHB_Mobile.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Mobile.TabIndex = 8
        Me.CHB_Mobile.Text = "شماره موبایل:"
        Me.CHB_Mobile.UseVisualStyleBackColor = False
        Me.CHB_Mobile.Value = 0
        '
        'OrderSubTotalDiscount2
        '
        Me.OrderSubTotalDiscount2.BackColor = System.Drawing.Color.Empty
        Me.OrderSubTotalDiscount2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderSubTotalDiscount2.Caption = "تا:"
        Me.OrderSubTotalDiscount2.Enabled = False
        Me.OrderSubTotalDiscount2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderSubTotalDiscount2.IS_Validate = True
        Me.OrderSubTotalDiscount2.Label_Size = 35
        Me.OrderSubTotalDiscount2.Location = New System.Drawing.Point(3, 375)
        Me.OrderSubTotalDiscount2.Max_Len = 15
        Me.OrderSubTotalDiscount2.Name = "OrderSubTotalDiscount2"
        Me.OrderSubTotalDiscount2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderSubTotalDiscount2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderSubTotalDiscount2.Size = New System.Drawing.Size(132, 36)
        Me.OrderSubTotalDiscount2.TabIndex = 20
        Me.OrderSubTotalDiscount2.Text_Size = 97
        Me.OrderSubTotalDiscount2.Value = "99999999"
        '
        'OrderSubTotalDiscount1
        '
        Me.OrderSubTotalDiscount1.BackColor = System.Drawing.Color.Empty
        Me.OrderSubTotalDiscount1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderSubTotalDiscount1.Caption = "از:"
        Me.OrderSubTotalDiscount1.Enabled = False
        Me.OrderSubTotalDiscount1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderSubTotalDiscount1.IS_Validate = True
        Me.OrderSubTotalDiscount1.Label_Size = 36
        Me.OrderSubTotalDiscount1.Location = New System.Drawing.Point(135, 375)
        Me.OrderSubTotalDiscount1.Max_Len = 15
        Me.OrderSubTotalDiscount1.Name = "OrderSubTotalDiscount1"
        Me.OrderSubTotalDiscount1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderSubTotalDiscount1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderSubTotalDiscount1.Size = New System.Drawing.Size(132, 36)
        Me.OrderSubTotalDiscount1.TabIndex = 19
        Me.OrderSubTotalDiscount1.Text_Size = 96
        Me.OrderSubTotalDiscount1.Value = "0"
        '
        'CHB_OrderSubTotalDiscount
        '
        Me.CHB_OrderSubTotalDiscount.BackColor = System.Drawing.Color.Transparent
        Me.CHB_OrderSubTotalDiscount.Location = New System.Drawing.Point(273, 377)
        Me.CHB_OrderSubTotalDiscount.Name = "CHB_OrderSubTotalDiscount"
        Me.CHB_OrderSubTotalDiscount.Size = New System.Drawing.Size(177, 33)
        Me.CHB_OrderSubTotalDiscount.TabIndex = 18
        Me.CHB_OrderSubTotalDiscount.Text = "جمع تخفیفات:"
        Me.CHB_OrderSubTotalDiscount.UseVisualStyleBackColor = False
        Me.CHB_OrderSubTotalDiscount.Value = 0
        '
        'UC_Date2
        '
        Me.UC_Date2.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date2.Caption = "تا:"
        Me.UC_Date2.Enabled = False
        Me.UC_Date2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date2.Label_Size = 38
        Me.UC_Date2.Location = New System.Drawing.Point(3, 682)
        Me.UC_Date2.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date2.Name = "UC_Date2"
        Me.UC_Date2.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date2.TabIndex = 38
        Me.UC_Date2.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Packing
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
        Me.UC_Date1.Location = New System.Drawing.Point(3, 640)
        Me.UC_Date1.Miladi_Value = New Date(CType(0, Long))
        Me.UC_Date1.Name = "UC_Date1"
        Me.UC_Date1.Size = New System.Drawing.Size(264, 36)
        Me.UC_Date1.TabIndex = 37
        Me.UC_Date1.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Packing
        Me.UC_Date1.Text_Size = 226
        Me.UC_Date1.Value = ""
        '
        'CHB_Date
        '
        Me.CHB_Date.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Date.Location = New System.Drawing.Point(273, 660)
        Me.CHB_Date.Name = "CHB_Date"
        Me.CHB_Date.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Date.TabIndex = 36
        Me.CHB_Date.Text = "تاریخ:"
        Me.CHB_Date.UseVisualStyleBackColor = False
        Me.CHB_Date.Value = 0
        '
        'OrderSubtotal2
        '
        Me.OrderSubtotal2.BackColor = System.Drawing.Color.Empty
        Me.OrderSubtotal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderSubtotal2.Caption = "تا:"
        Me.OrderSubtotal2.Enabled = False
        Me.OrderSubtotal2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderSubtotal2.IS_Validate = True
        Me.OrderSubtotal2.Label_Size = 35
        Me.OrderSubtotal2.Location = New System.Drawing.Point(3, 331)
        Me.OrderSubtotal2.Max_Len = 15
        Me.OrderSubtotal2.Name = "OrderSubtotal2"
        Me.OrderSubtotal2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderSubtotal2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderSubtotal2.Size = New System.Drawing.Size(132, 36)
        Me.OrderSubtotal2.TabIndex = 17
        Me.OrderSubtotal2.Text_Size = 97
        Me.OrderSubtotal2.Value = "99999999"
        '
        'OrderSubtotal1
        '
        Me.OrderSubtotal1.BackColor = System.Drawing.Color.Empty
        Me.OrderSubtotal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OrderSubtotal1.Caption = "از:"
        Me.OrderSubtotal1.Enabled = False
        Me.OrderSubtotal1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OrderSubtotal1.IS_Validate = True
        Me.OrderSubtotal1.Label_Size = 36
        Me.OrderSubtotal1.Location = New System.Drawing.Point(135, 331)
        Me.OrderSubtotal1.Max_Len = 15
        Me.OrderSubtotal1.Name = "OrderSubtotal1"
        Me.OrderSubtotal1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.OrderSubtotal1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OrderSubtotal1.Size = New System.Drawing.Size(132, 36)
        Me.OrderSubtotal1.TabIndex = 16
        Me.OrderSubtotal1.Text_Size = 96
        Me.OrderSubtotal1.Value = "0"
        '
        'Code_Order2
        '
        Me.Code_Order2.BackColor = System.Drawing.Color.Empty
        Me.Code_Order2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Order2.Caption = "تا:"
        Me.Code_Order2.Enabled = False
        Me.Code_Order2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Order2.IS_Validate = True
        Me.Code_Order2.Label_Size = 35
        Me.Code_Order2.Location = New System.Drawing.Point(3, 287)
        Me.Code_Order2.Max_Len = 15
        Me.Code_Order2.Name = "Code_Order2"
        Me.Code_Order2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.Code_Order2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Order2.Size = New System.Drawing.Size(132, 36)
        Me.Code_Order2.TabIndex = 14
        Me.Code_Order2.Text_Size = 97
        Me.Code_Order2.Value = "99999999"
        '
        'Code_Order1
        '
        Me.Code_Order1.BackColor = System.Drawing.Color.Empty
        Me.Code_Order1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Order1.Caption = "از:"
        Me.Code_Order1.Enabled = False
        Me.Code_Order1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Order1.IS_Validate = True
        Me.Code_Order1.Label_Size = 36
        Me.Code_Order1.Location = New System.Drawing.Point(135, 287)
        Me.Code_Order1.Max_Len = 15
        Me.Code_Order1.Name = "Code_Order1"
        Me.Code_Order1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Price
        Me.Code_Order1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Order1.Size = New System.Drawing.Size(132, 36)
        Me.Code_Order1.TabIndex = 13
        Me.Code_Order1.Text_Size = 96
        Me.Code_Order1.Value = "0"
        '
        'Gtin
        '
        Me.Gtin.BackColor = System.Drawing.Color.Empty
        Me.Gtin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gtin.Caption = "توضیحات:"
        Me.Gtin.Caption_Visible = False
        Me.Gtin.Enabled = False
        Me.Gtin.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gtin.Label_Size = 0
        Me.Gtin.Location = New System.Drawing.Point(3, 148)
        Me.Gtin.Max_Len = 50
        Me.Gtin.Name = "Gtin"
        Me.Gtin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Gtin.Size = New System.Drawing.Size(264, 36)
        Me.Gtin.TabIndex = 7
        Me.Gtin.Text_Size = 264
        Me.Gtin.Value = ""
        '
        'Noe_Sanad
        '
        Me.Noe_Sanad.BackColor = System.Drawing.Color.Empty
        Me.Noe_Sanad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Noe_Sanad.Caption = "نوع حواله:"
        Me.Noe_Sanad.Caption_Visible = False
        Me.Noe_Sanad.Enabled = False
        Me.Noe_Sanad.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Noe_Sanad.IS_Validate = True
        Me.Noe_Sanad.Items.AddRange(New Object() {"1 - تسویه نشده", "2 - تسویه شده"})
        Me.Noe_Sanad.Label_Size = 0
        Me.Noe_Sanad.Location = New System.Drawing.Point(3, 242)
        Me.Noe_Sanad.Name = "Noe_Sanad"
        Me.Noe_Sanad.SelectedIndex = -1
        Me.Noe_Sanad.Size = New System.Drawing.Size(264, 36)
        Me.Noe_Sanad.TabIndex = 11
        Me.Noe_Sanad.Text_Size = 264
        Me.Noe_Sanad.Value = -1
        '
        'CHB_User
        '
        Me.CHB_User.BackColor = System.Drawing.Color.Transparent
        Me.CHB_User.Location = New System.Drawing.Point(273, 101)
        Me.CHB_User.Name = "CHB_User"
        Me.CHB_User.Size = New System.Drawing.Size(177, 36)
        Me.CHB_User.TabIndex = 4
        Me.CHB_User.Text = "کاربر:"
        Me.CHB_User.UseVisualStyleBackColor = False
        Me.CHB_User.Value = 0
        '
        'CHB_Gtin
        '
        Me.CHB_Gtin.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Gtin.Location = New System.Drawing.Point(273, 148)
        Me.CHB_Gtin.Name = "CHB_Gtin"
        Me.CHB_Gtin.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Gtin.TabIndex = 6
        Me.CHB_Gtin.Text = "توضیحات:"
        Me.CHB_Gtin.UseVisualStyleBackColor = False
        Me.CHB_Gtin.Value = 0
        '
        'CHB_Noe_Sanad
        '
        Me.CHB_Noe_Sanad.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Noe_Sanad.Location = New System.Drawing.Point(273, 242)
        Me.CHB_Noe_Sanad.Name = "CHB_Noe_Sanad"
        Me.CHB_Noe_Sanad.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Noe_Sanad.TabIndex = 10
        Me.CHB_Noe_Sanad.Text = "وضعیت تسویه:"
        Me.CHB_Noe_Sanad.UseVisualStyleBackColor = False
        Me.CHB_Noe_Sanad.Value = 0
        '
        'CHB_Store
        '
        Me.CHB_Store.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Store.Location = New System.Drawing.Point(273, 54)
        Me.CHB_Store.Name = "CHB_Store"
        Me.CHB_Store.Size = New System.Drawing.Size(177, 36)
        Me.CHB_Store.TabIndex = 2
        Me.CHB_Store.Text = "شعبه:"
        Me.CHB_Store.UseVisualStyleBackColor = False
        Me.CHB_Store.Value = 0
        '
        'CHB_OrderSubtotal
        '
        Me.CHB_OrderSubtotal.BackColor = System.Drawing.Color.Transparent
        Me.CHB_OrderSubtotal.Location = New System.Drawing.Point(273, 333)
        Me.CHB_OrderSubtotal.Name = "CHB_OrderSubtotal"
        Me.CHB_OrderSubtotal.Size = New System.Drawing.Size(177, 33)
        Me.CHB_OrderSubtotal.TabIndex = 15
        Me.CHB_OrderSubtotal.Text = "جمع اقلام فاکتور:"
        Me.CHB_OrderSubtotal.UseVisualStyleBackColor = False
        Me.CHB_OrderSubtotal.Value = 0
        '
        'CHB_Code_Order
        '
        Me.CHB_Code_Order.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Code_Order.Location = New System.Drawing.Point(273, 289)
        Me.CHB_Code_Order.Name = "CHB_Code_Order"
        Me.CHB_Code_Order.Size = New System.Drawing.Size(177, 33)
        Me.CHB_Code_Order.TabIndex = 12
        Me.CHB_Code_Order.Text = "فاکتور:"
        Me.CHB_Code_Order.UseVisualStyleBackColor = False
        Me.CHB_Code_Order.Value = 0
        '
        'UC_RPT_Order
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.Name = "UC_RPT_Order"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CHB_User As Checkbox
    Friend WithEvents CHB_Noe_Sanad As Checkbox
    Friend WithEvents CHB_Store As Checkbox
    Friend WithEvents CHB_OrderSubtotal As Checkbox
    Friend WithEvents CHB_Code_Order As Checkbox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Code_Order1 As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Order2 As ERP.Tools.UC_TextBox
    Friend WithEvents OrderSubtotal2 As ERP.Tools.UC_TextBox
    Friend WithEvents OrderSubtotal1 As ERP.Tools.UC_TextBox
    Friend WithEvents Noe_Sanad As UC_ComboBox
    Friend WithEvents CHB_Date As Checkbox
    Friend WithEvents UC_Date2 As UC_Date
    Friend WithEvents UC_Date1 As UC_Date
    Friend WithEvents Gtin As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Gtin As Checkbox
    Friend WithEvents OrderSubTotalDiscount2 As ERP.Tools.UC_TextBox
    Friend WithEvents OrderSubTotalDiscount1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_OrderSubTotalDiscount As Checkbox
    Friend WithEvents Mobile As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Mobile As Checkbox
    Friend WithEvents DiscountCard2 As ERP.Tools.UC_TextBox
    Friend WithEvents DiscountCard1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_DiscountCard As Checkbox
    Friend WithEvents PaymentPOS2 As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentPOS1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_PaymentPOS As Checkbox
    Friend WithEvents PaymentCash2 As ERP.Tools.UC_TextBox
    Friend WithEvents PaymentCash1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_PaymentCash As Checkbox
    Friend WithEvents OrderTotal2 As ERP.Tools.UC_TextBox
    Friend WithEvents OrderTotal1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_OrderTotal As Checkbox
    Friend WithEvents OrderDiscount2 As ERP.Tools.UC_TextBox
    Friend WithEvents OrderDiscount1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_OrderDiscount As Checkbox
    Friend WithEvents PriceAmount2 As ERP.Tools.UC_TextBox
    Friend WithEvents PriceAmount1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_PriceAmount As Checkbox
    Friend WithEvents ExtraDiscount2 As ERP.Tools.UC_TextBox
    Friend WithEvents ExtraDiscount1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_ExtraDiscount As Checkbox
    Friend WithEvents Discount2 As ERP.Tools.UC_TextBox
    Friend WithEvents Discount1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Discount As Checkbox
    Friend WithEvents UnitPrice2 As ERP.Tools.UC_TextBox
    Friend WithEvents UnitPrice1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_UnitPrice As Checkbox
    Friend WithEvents Quantity2 As ERP.Tools.UC_TextBox
    Friend WithEvents Quantity1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Quantity As Checkbox
    Friend WithEvents Code_Size2 As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Size1 As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_Color2 As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_Color1 As ERP.Tools.UC_TextBox
    Friend WithEvents Discount_Description As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Discount_Description As Checkbox
    Friend WithEvents List_Store As UC_List_Multi
    Friend WithEvents List_User As UC_List_Multi
    Friend WithEvents Time_2 As ERP.Tools.UC_TextBox
    Friend WithEvents Time_1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_Time As Checkbox
End Class
