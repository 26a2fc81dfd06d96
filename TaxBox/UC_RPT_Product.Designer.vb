<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_RPT_Product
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
        Me.CHB_Code_TaxCategory = New TaxBox.Checkbox()
        Me.CHB_Code_Product = New TaxBox.Checkbox()
        Me.CHB_Gtin = New TaxBox.Checkbox()
        Me.CHB_Name_Product = New TaxBox.Checkbox()
        Me.CHB_ProductTypeId = New TaxBox.Checkbox()
        Me.CHB_Code_P_Category = New TaxBox.Checkbox()
        Me.CHB_Sku = New TaxBox.Checkbox()
        Me.CHB_Price = New TaxBox.Checkbox()
        Me.CHB_Status = New TaxBox.Checkbox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.List_Tax = New TaxBox.UC_List_Multi()
        Me.GET_P_Inventory2 = New ERP.Tools.UC_TextBox()
        Me.GET_P_Inventory1 = New ERP.Tools.UC_TextBox()
        Me.LastPrice2 = New ERP.Tools.UC_TextBox()
        Me.LastPrice1 = New ERP.Tools.UC_TextBox()
        Me.CHB_GET_P_Inventory = New TaxBox.Checkbox()
        Me.CHB_LastPrice = New TaxBox.Checkbox()
        Me.Status = New TaxBox.UC_ComboBox()
        Me.Price2 = New ERP.Tools.UC_TextBox()
        Me.Price1 = New ERP.Tools.UC_TextBox()
        Me.Code_Product = New ERP.Tools.UC_TextBox()
        Me.Sku = New ERP.Tools.UC_TextBox()
        Me.Gtin = New ERP.Tools.UC_TextBox()
        Me.ProductTypeId = New TaxBox.UC_ComboBox()
        Me.Name_Product = New ERP.Tools.UC_TextBox()
        Me.InventoryMethod = New TaxBox.UC_ComboBox()
        Me.List_Category = New TaxBox.UC_SH()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CHB_Code_TaxCategory
        '
        Me.CHB_Code_TaxCategory.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Code_TaxCategory.Location = New System.Drawing.Point(259, 475)
        Me.CHB_Code_TaxCategory.Name = "CHB_Code_TaxCategory"
        Me.CHB_Code_TaxCategory.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Code_TaxCategory.TabIndex = 20
        Me.CHB_Code_TaxCategory.Text = "جدول مالیاتی:"
        Me.CHB_Code_TaxCategory.UseVisualStyleBackColor = False
        Me.CHB_Code_TaxCategory.Value = 0
        '
        'CHB_Code_Product
        '
        Me.CHB_Code_Product.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Code_Product.Location = New System.Drawing.Point(259, 5)
        Me.CHB_Code_Product.Name = "CHB_Code_Product"
        Me.CHB_Code_Product.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Code_Product.TabIndex = 0
        Me.CHB_Code_Product.Text = "کد محصول:"
        Me.CHB_Code_Product.UseVisualStyleBackColor = False
        Me.CHB_Code_Product.Value = 0
        '
        'CHB_Gtin
        '
        Me.CHB_Gtin.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Gtin.Location = New System.Drawing.Point(259, 146)
        Me.CHB_Gtin.Name = "CHB_Gtin"
        Me.CHB_Gtin.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Gtin.TabIndex = 6
        Me.CHB_Gtin.Text = "شماره تجاری جهانی:"
        Me.CHB_Gtin.UseVisualStyleBackColor = False
        Me.CHB_Gtin.Value = 0
        '
        'CHB_Name_Product
        '
        Me.CHB_Name_Product.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Name_Product.Location = New System.Drawing.Point(259, 52)
        Me.CHB_Name_Product.Name = "CHB_Name_Product"
        Me.CHB_Name_Product.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Name_Product.TabIndex = 2
        Me.CHB_Name_Product.Text = "نام محصول:"
        Me.CHB_Name_Product.UseVisualStyleBackColor = False
        Me.CHB_Name_Product.Value = 0
        '
        'CHB_ProductTypeId
        '
        Me.CHB_ProductTypeId.BackColor = System.Drawing.Color.Transparent
        Me.CHB_ProductTypeId.Location = New System.Drawing.Point(259, 193)
        Me.CHB_ProductTypeId.Name = "CHB_ProductTypeId"
        Me.CHB_ProductTypeId.Size = New System.Drawing.Size(191, 36)
        Me.CHB_ProductTypeId.TabIndex = 8
        Me.CHB_ProductTypeId.Text = "نوع محصول:"
        Me.CHB_ProductTypeId.UseVisualStyleBackColor = False
        Me.CHB_ProductTypeId.Value = 0
        '
        'CHB_Code_P_Category
        '
        Me.CHB_Code_P_Category.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Code_P_Category.Location = New System.Drawing.Point(259, 287)
        Me.CHB_Code_P_Category.Name = "CHB_Code_P_Category"
        Me.CHB_Code_P_Category.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Code_P_Category.TabIndex = 12
        Me.CHB_Code_P_Category.Text = "دسته بندی اصلی:"
        Me.CHB_Code_P_Category.UseVisualStyleBackColor = False
        Me.CHB_Code_P_Category.Value = 0
        '
        'CHB_Sku
        '
        Me.CHB_Sku.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Sku.Location = New System.Drawing.Point(259, 99)
        Me.CHB_Sku.Name = "CHB_Sku"
        Me.CHB_Sku.Size = New System.Drawing.Size(191, 36)
        Me.CHB_Sku.TabIndex = 4
        Me.CHB_Sku.Text = "شناسه کالا در انبار:"
        Me.CHB_Sku.UseVisualStyleBackColor = False
        Me.CHB_Sku.Value = 0
        '
        'CHB_Price
        '
        Me.CHB_Price.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Price.Location = New System.Drawing.Point(259, 766)
        Me.CHB_Price.Name = "CHB_Price"
        Me.CHB_Price.Size = New System.Drawing.Size(191, 33)
        Me.CHB_Price.TabIndex = 32
        Me.CHB_Price.Text = "مبلغ:"
        Me.CHB_Price.UseVisualStyleBackColor = False
        Me.CHB_Price.Value = 0
        '
        'CHB_Status
        '
        Me.CHB_Status.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Status.Location = New System.Drawing.Point(259, 716)
        Me.CHB_Status.Name = "CHB_Status"
        Me.CHB_Status.Size = New System.Drawing.Size(191, 33)
        Me.CHB_Status.TabIndex = 30
        Me.CHB_Status.Text = "فعال:"
        Me.CHB_Status.UseVisualStyleBackColor = False
        Me.CHB_Status.Value = 0
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.List_Category)
        Me.Panel1.Controls.Add(Me.List_Tax)
        Me.Panel1.Controls.Add(Me.GET_P_Inventory2)
        Me.Panel1.Controls.Add(Me.GET_P_Inventory1)
        Me.Panel1.Controls.Add(Me.LastPrice2)
        Me.Panel1.Controls.Add(Me.LastPrice1)
        Me.Panel1.Controls.Add(Me.CHB_GET_P_Inventory)
        Me.Panel1.Controls.Add(Me.CHB_LastPrice)
        Me.Panel1.Controls.Add(Me.Status)
        Me.Panel1.Controls.Add(Me.Price2)
        Me.Panel1.Controls.Add(Me.Price1)
        Me.Panel1.Controls.Add(Me.Code_Product)
        Me.Panel1.Controls.Add(Me.Sku)
        Me.Panel1.Controls.Add(Me.Gtin)
        Me.Panel1.Controls.Add(Me.ProductTypeId)
        Me.Panel1.Controls.Add(Me.Name_Product)
        Me.Panel1.Controls.Add(Me.InventoryMethod)
        Me.Panel1.Controls.Add(Me.CHB_Code_TaxCategory)
        Me.Panel1.Controls.Add(Me.CHB_Code_Product)
        Me.Panel1.Controls.Add(Me.CHB_Gtin)
        Me.Panel1.Controls.Add(Me.CHB_Name_Product)
        Me.Panel1.Controls.Add(Me.CHB_ProductTypeId)
        Me.Panel1.Controls.Add(Me.CHB_Code_P_Category)
        Me.Panel1.Controls.Add(Me.CHB_Sku)
        Me.Panel1.Controls.Add(Me.CHB_Price)
        Me.Panel1.Controls.Add(Me.CHB_Status)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.TabIndex = 0
        '
        'List_Tax
        '
        Me.List_Tax.Caption = "جدول مالیاتی:"
        Me.List_Tax.Caption_Visible = False
        Me.List_Tax.Enabled = False
        Me.List_Tax.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Tax.Label_Size = 0
        Me.List_Tax.Location = New System.Drawing.Point(3, 475)
        Me.List_Tax.Name = "List_Tax"
        Me.List_Tax.Size = New System.Drawing.Size(264, 36)
        Me.List_Tax.TabIndex = 57
        Me.List_Tax.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.TaxCategory
        Me.List_Tax.Text_Size = 228
        Me.List_Tax.Value = Nothing
        '
        'GET_P_Inventory2
        '
        Me.GET_P_Inventory2.BackColor = System.Drawing.Color.Empty
        Me.GET_P_Inventory2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GET_P_Inventory2.Caption = "تا:"
        Me.GET_P_Inventory2.Enabled = False
        Me.GET_P_Inventory2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GET_P_Inventory2.IS_Validate = True
        Me.GET_P_Inventory2.Label_Size = 35
        Me.GET_P_Inventory2.Location = New System.Drawing.Point(3, 911)
        Me.GET_P_Inventory2.Max_Len = 15
        Me.GET_P_Inventory2.Name = "GET_P_Inventory2"
        Me.GET_P_Inventory2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.GET_P_Inventory2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GET_P_Inventory2.Size = New System.Drawing.Size(132, 36)
        Me.GET_P_Inventory2.TabIndex = 43
        Me.GET_P_Inventory2.Text_Size = 97
        Me.GET_P_Inventory2.Value = "99999999"
        '
        'GET_P_Inventory1
        '
        Me.GET_P_Inventory1.BackColor = System.Drawing.Color.Empty
        Me.GET_P_Inventory1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GET_P_Inventory1.Caption = "از:"
        Me.GET_P_Inventory1.Enabled = False
        Me.GET_P_Inventory1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.GET_P_Inventory1.IS_Validate = True
        Me.GET_P_Inventory1.Label_Size = 36
        Me.GET_P_Inventory1.Location = New System.Drawing.Point(135, 911)
        Me.GET_P_Inventory1.Max_Len = 15
        Me.GET_P_Inventory1.Name = "GET_P_Inventory1"
        Me.GET_P_Inventory1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.GET_P_Inventory1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GET_P_Inventory1.Size = New System.Drawing.Size(132, 36)
        Me.GET_P_Inventory1.TabIndex = 42
        Me.GET_P_Inventory1.Text_Size = 96
        Me.GET_P_Inventory1.Value = "0"
        '
        'LastPrice2
        '
        Me.LastPrice2.BackColor = System.Drawing.Color.Empty
        Me.LastPrice2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastPrice2.Caption = "تا:"
        Me.LastPrice2.Enabled = False
        Me.LastPrice2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LastPrice2.IS_Validate = True
        Me.LastPrice2.Label_Size = 35
        Me.LastPrice2.Location = New System.Drawing.Point(3, 863)
        Me.LastPrice2.Max_Len = 15
        Me.LastPrice2.Name = "LastPrice2"
        Me.LastPrice2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.LastPrice2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LastPrice2.Size = New System.Drawing.Size(132, 36)
        Me.LastPrice2.TabIndex = 40
        Me.LastPrice2.Text_Size = 97
        Me.LastPrice2.Value = "99999999"
        '
        'LastPrice1
        '
        Me.LastPrice1.BackColor = System.Drawing.Color.Empty
        Me.LastPrice1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LastPrice1.Caption = "از:"
        Me.LastPrice1.Enabled = False
        Me.LastPrice1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LastPrice1.IS_Validate = True
        Me.LastPrice1.Label_Size = 36
        Me.LastPrice1.Location = New System.Drawing.Point(135, 863)
        Me.LastPrice1.Max_Len = 15
        Me.LastPrice1.Name = "LastPrice1"
        Me.LastPrice1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.LastPrice1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LastPrice1.Size = New System.Drawing.Size(132, 36)
        Me.LastPrice1.TabIndex = 39
        Me.LastPrice1.Text_Size = 96
        Me.LastPrice1.Value = "0"
        '
        'CHB_GET_P_Inventory
        '
        Me.CHB_GET_P_Inventory.BackColor = System.Drawing.Color.Transparent
        Me.CHB_GET_P_Inventory.Location = New System.Drawing.Point(259, 913)
        Me.CHB_GET_P_Inventory.Name = "CHB_GET_P_Inventory"
        Me.CHB_GET_P_Inventory.Size = New System.Drawing.Size(191, 33)
        Me.CHB_GET_P_Inventory.TabIndex = 41
        Me.CHB_GET_P_Inventory.Text = "موجودی فعلی:"
        Me.CHB_GET_P_Inventory.UseVisualStyleBackColor = False
        Me.CHB_GET_P_Inventory.Value = 0
        '
        'CHB_LastPrice
        '
        Me.CHB_LastPrice.BackColor = System.Drawing.Color.Transparent
        Me.CHB_LastPrice.Location = New System.Drawing.Point(259, 865)
        Me.CHB_LastPrice.Name = "CHB_LastPrice"
        Me.CHB_LastPrice.Size = New System.Drawing.Size(191, 33)
        Me.CHB_LastPrice.TabIndex = 38
        Me.CHB_LastPrice.Text = "آخرین قیمت:"
        Me.CHB_LastPrice.UseVisualStyleBackColor = False
        Me.CHB_LastPrice.Value = 0
        '
        'Status
        '
        Me.Status.BackColor = System.Drawing.Color.Empty
        Me.Status.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Status.Caption = "سن مصرف کننده:"
        Me.Status.Caption_Visible = False
        Me.Status.Enabled = False
        Me.Status.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Status.IS_Validate = True
        Me.Status.Items.AddRange(New Object() {"1 - نیست", "2 - است"})
        Me.Status.Label_Size = 0
        Me.Status.Location = New System.Drawing.Point(3, 714)
        Me.Status.Name = "Status"
        Me.Status.SelectedIndex = -1
        Me.Status.Size = New System.Drawing.Size(264, 36)
        Me.Status.TabIndex = 31
        Me.Status.Text_Size = 264
        Me.Status.Value = -1
        '
        'Price2
        '
        Me.Price2.BackColor = System.Drawing.Color.Empty
        Me.Price2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price2.Caption = "تا:"
        Me.Price2.Enabled = False
        Me.Price2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price2.IS_Validate = True
        Me.Price2.Label_Size = 35
        Me.Price2.Location = New System.Drawing.Point(3, 764)
        Me.Price2.Max_Len = 15
        Me.Price2.Name = "Price2"
        Me.Price2.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price2.Size = New System.Drawing.Size(132, 36)
        Me.Price2.TabIndex = 34
        Me.Price2.Text_Size = 97
        Me.Price2.Value = "99999999"
        '
        'Price1
        '
        Me.Price1.BackColor = System.Drawing.Color.Empty
        Me.Price1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price1.Caption = "از:"
        Me.Price1.Enabled = False
        Me.Price1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price1.IS_Validate = True
        Me.Price1.Label_Size = 36
        Me.Price1.Location = New System.Drawing.Point(135, 764)
        Me.Price1.Max_Len = 15
        Me.Price1.Name = "Price1"
        Me.Price1.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal
        Me.Price1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price1.Size = New System.Drawing.Size(132, 36)
        Me.Price1.TabIndex = 33
        Me.Price1.Text_Size = 96
        Me.Price1.Value = "0"
        '
        'Code_Product
        '
        Me.Code_Product.BackColor = System.Drawing.Color.Empty
        Me.Code_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Product.Caption = "کد محصول:"
        Me.Code_Product.Caption_Visible = False
        Me.Code_Product.Enabled = False
        Me.Code_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Product.IS_Validate = True
        Me.Code_Product.Label_Size = 0
        Me.Code_Product.Location = New System.Drawing.Point(3, 5)
        Me.Code_Product.Max_Len = 15
        Me.Code_Product.Name = "Code_Product"
        Me.Code_Product.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Decimal_Plus
        Me.Code_Product.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Product.Size = New System.Drawing.Size(264, 36)
        Me.Code_Product.TabIndex = 1
        Me.Code_Product.Text_Size = 264
        Me.Code_Product.Value = "0"
        '
        'Sku
        '
        Me.Sku.BackColor = System.Drawing.Color.Empty
        Me.Sku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sku.Caption = "شناسه کالا در انبار:"
        Me.Sku.Caption_Visible = False
        Me.Sku.Enabled = False
        Me.Sku.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Sku.Label_Size = 0
        Me.Sku.Location = New System.Drawing.Point(3, 99)
        Me.Sku.Max_Len = 50
        Me.Sku.Name = "Sku"
        Me.Sku.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Sku.Size = New System.Drawing.Size(264, 36)
        Me.Sku.TabIndex = 5
        Me.Sku.Text_Size = 264
        Me.Sku.Value = ""
        '
        'Gtin
        '
        Me.Gtin.BackColor = System.Drawing.Color.Empty
        Me.Gtin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gtin.Caption = "شماره تجاری جهانی:"
        Me.Gtin.Caption_Visible = False
        Me.Gtin.Enabled = False
        Me.Gtin.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gtin.Label_Size = 0
        Me.Gtin.Location = New System.Drawing.Point(3, 146)
        Me.Gtin.Max_Len = 50
        Me.Gtin.Name = "Gtin"
        Me.Gtin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Gtin.Size = New System.Drawing.Size(264, 36)
        Me.Gtin.TabIndex = 7
        Me.Gtin.Text_Size = 264
        Me.Gtin.Value = ""
        '
        'ProductTypeId
        '
        Me.ProductTypeId.BackColor = System.Drawing.Color.Empty
        Me.ProductTypeId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProductTypeId.Caption = "نوع محصول:"
        Me.ProductTypeId.Caption_Visible = False
        Me.ProductTypeId.Enabled = False
        Me.ProductTypeId.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ProductTypeId.IS_Validate = True
        Me.ProductTypeId.Items.AddRange(New Object() {"1 - ساده", "2 - دسته بندی شده"})
        Me.ProductTypeId.Label_Size = 0
        Me.ProductTypeId.Location = New System.Drawing.Point(3, 193)
        Me.ProductTypeId.Name = "ProductTypeId"
        Me.ProductTypeId.SelectedIndex = -1
        Me.ProductTypeId.Size = New System.Drawing.Size(264, 36)
        Me.ProductTypeId.TabIndex = 9
        Me.ProductTypeId.Text_Size = 264
        Me.ProductTypeId.Value = -1
        '
        'Name_Product
        '
        Me.Name_Product.BackColor = System.Drawing.Color.Empty
        Me.Name_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Product.Caption = "نام محصول:"
        Me.Name_Product.Caption_Visible = False
        Me.Name_Product.Enabled = False
        Me.Name_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Product.IS_Validate = True
        Me.Name_Product.Label_Size = 0
        Me.Name_Product.Location = New System.Drawing.Point(3, 52)
        Me.Name_Product.Max_Len = 50
        Me.Name_Product.Name = "Name_Product"
        Me.Name_Product.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Product.Size = New System.Drawing.Size(264, 36)
        Me.Name_Product.TabIndex = 3
        Me.Name_Product.Text_Size = 264
        Me.Name_Product.Value = ""
        '
        'InventoryMethod
        '
        Me.InventoryMethod.BackColor = System.Drawing.Color.Empty
        Me.InventoryMethod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InventoryMethod.Caption = "روش مدیریت موجودی:"
        Me.InventoryMethod.Caption_Visible = False
        Me.InventoryMethod.Enabled = False
        Me.InventoryMethod.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.InventoryMethod.IS_Validate = True
        Me.InventoryMethod.Items.AddRange(New Object() {"1 - اتومات", "2 - کنترل دستی"})
        Me.InventoryMethod.Label_Size = 0
        Me.InventoryMethod.Location = New System.Drawing.Point(3, 334)
        Me.InventoryMethod.Name = "InventoryMethod"
        Me.InventoryMethod.SelectedIndex = -1
        Me.InventoryMethod.Size = New System.Drawing.Size(264, 36)
        Me.InventoryMethod.TabIndex = 15
        Me.InventoryMethod.Text_Size = 264
        Me.InventoryMethod.Value = -1
        '
        'List_Category
        '
        Me.List_Category.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.List_Category.Caption = "دسته بندی اصلی:"
        Me.List_Category.Caption_Visible = False
        Me.List_Category.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Category.IS_Validate = True
        Me.List_Category.Label_Size = 150
        Me.List_Category.Location = New System.Drawing.Point(3, 287)
        Me.List_Category.Name = "List_Category"
        Me.List_Category.Size = New System.Drawing.Size(264, 36)
        Me.List_Category.TabIndex = 58
        Me.List_Category.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.Classification
        Me.List_Category.Text_Size = 228
        Me.List_Category.Value = 0.0R
        '
        'UC_RPT_Product
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.Name = "UC_RPT_Product"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(471, 654)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CHB_Code_TaxCategory As Checkbox
    Friend WithEvents CHB_Code_Product As Checkbox
    Friend WithEvents CHB_Gtin As Checkbox
    Friend WithEvents CHB_Name_Product As Checkbox
    Friend WithEvents CHB_ProductTypeId As Checkbox
    Friend WithEvents CHB_Code_P_Category As Checkbox
    Friend WithEvents CHB_Sku As Checkbox
    Friend WithEvents CHB_Price As Checkbox
    Friend WithEvents CHB_Status As Checkbox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Code_Product As ERP.Tools.UC_TextBox
    Friend WithEvents Sku As ERP.Tools.UC_TextBox
    Friend WithEvents Gtin As ERP.Tools.UC_TextBox
    Friend WithEvents Name_Product As ERP.Tools.UC_TextBox
    Friend WithEvents InventoryMethod As TaxBox.UC_ComboBox
    Friend WithEvents Price1 As ERP.Tools.UC_TextBox
    Friend WithEvents Price2 As ERP.Tools.UC_TextBox
    Friend WithEvents ProductTypeId As TaxBox.UC_ComboBox
    Friend WithEvents Status As TaxBox.UC_ComboBox
    Friend WithEvents GET_P_Inventory2 As ERP.Tools.UC_TextBox
    Friend WithEvents GET_P_Inventory1 As ERP.Tools.UC_TextBox
    Friend WithEvents LastPrice2 As ERP.Tools.UC_TextBox
    Friend WithEvents LastPrice1 As ERP.Tools.UC_TextBox
    Friend WithEvents CHB_GET_P_Inventory As Checkbox
    Friend WithEvents CHB_LastPrice As Checkbox
    Friend WithEvents List_Tax As TaxBox.UC_List_Multi
    Friend WithEvents List_Category As UC_SH
End Class
