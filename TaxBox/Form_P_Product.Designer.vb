<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_Product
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
        Me.Price = New ERP.Tools.UC_TextBox()
        Me.LowStockNum = New ERP.Tools.UC_TextBox()
        Me.Gtin = New ERP.Tools.UC_TextBox()
        Me.StockQuantity = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Code_P_MeasurementUnits = New TaxBox.UC_SH()
        Me.Code_P_TaxCategory = New TaxBox.UC_SH()
        Me.Code_Product = New ERP.Tools.UC_TextBox()
        Me.Code_P_Category = New TaxBox.UC_SH()
        Me.Sku = New ERP.Tools.UC_TextBox()
        Me.ProductTypeId = New TaxBox.UC_ComboBox()
        Me.Name_Product = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
        Me.Code_SR = New ERP.Tools.UC_TextBox()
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
        Me.GroupBox1.Controls.Add(Me.Status)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 457)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 451)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 409)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "اطلاعات عمومی محصول"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Price)
        Me.GroupBox3.Controls.Add(Me.LowStockNum)
        Me.GroupBox3.Controls.Add(Me.Gtin)
        Me.GroupBox3.Controls.Add(Me.StockQuantity)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 276)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(819, 125)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'Price
        '
        Me.Price.BackColor = System.Drawing.Color.Empty
        Me.Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price.Caption = "قیمت:"
        Me.Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price.IS_Validate = True
        Me.Price.Label_Size = 120
        Me.Price.Location = New System.Drawing.Point(413, 31)
        Me.Price.Max_Len = 15
        Me.Price.Name = "Price"
        Me.Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Currence_Amount
        Me.Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price.Size = New System.Drawing.Size(400, 36)
        Me.Price.TabIndex = 0
        Me.Price.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Price.Text_Size = 280
        Me.Price.Value = "0"
        '
        'LowStockNum
        '
        Me.LowStockNum.BackColor = System.Drawing.Color.Empty
        Me.LowStockNum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LowStockNum.Caption = "حد سفارش کالا:"
        Me.LowStockNum.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.LowStockNum.Label_Size = 200
        Me.LowStockNum.Location = New System.Drawing.Point(6, 81)
        Me.LowStockNum.Max_Len = 9
        Me.LowStockNum.Name = "LowStockNum"
        Me.LowStockNum.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Amount
        Me.LowStockNum.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LowStockNum.Size = New System.Drawing.Size(400, 36)
        Me.LowStockNum.TabIndex = 3
        Me.LowStockNum.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.LowStockNum.Text_Size = 200
        Me.LowStockNum.Value = "1"
        '
        'Gtin
        '
        Me.Gtin.BackColor = System.Drawing.Color.Empty
        Me.Gtin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gtin.Caption = "شماره تجاری جهانی:"
        Me.Gtin.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gtin.Label_Size = 150
        Me.Gtin.Location = New System.Drawing.Point(7, 31)
        Me.Gtin.Max_Len = 50
        Me.Gtin.Name = "Gtin"
        Me.Gtin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Gtin.Size = New System.Drawing.Size(400, 36)
        Me.Gtin.TabIndex = 1
        Me.Gtin.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Gtin.Text_Size = 250
        Me.Gtin.Value = ""
        '
        'StockQuantity
        '
        Me.StockQuantity.BackColor = System.Drawing.Color.Empty
        Me.StockQuantity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StockQuantity.Caption = "موجودی دستی اول دوره:"
        Me.StockQuantity.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.StockQuantity.Label_Size = 200
        Me.StockQuantity.Location = New System.Drawing.Point(413, 81)
        Me.StockQuantity.Max_Len = 9
        Me.StockQuantity.Name = "StockQuantity"
        Me.StockQuantity.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Amount
        Me.StockQuantity.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.StockQuantity.Size = New System.Drawing.Size(400, 36)
        Me.StockQuantity.TabIndex = 2
        Me.StockQuantity.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.StockQuantity.Text_Size = 200
        Me.StockQuantity.Value = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_SR)
        Me.GroupBox2.Controls.Add(Me.Code_P_MeasurementUnits)
        Me.GroupBox2.Controls.Add(Me.Code_P_TaxCategory)
        Me.GroupBox2.Controls.Add(Me.Code_Product)
        Me.GroupBox2.Controls.Add(Me.Code_P_Category)
        Me.GroupBox2.Controls.Add(Me.Sku)
        Me.GroupBox2.Controls.Add(Me.ProductTypeId)
        Me.GroupBox2.Controls.Add(Me.Name_Product)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(819, 234)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_P_MeasurementUnits
        '
        Me.Code_P_MeasurementUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_MeasurementUnits.Caption = "واحد اندازه گیری:"
        Me.Code_P_MeasurementUnits.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_MeasurementUnits.IS_Validate = True
        Me.Code_P_MeasurementUnits.Label_Size = 120
        Me.Code_P_MeasurementUnits.Location = New System.Drawing.Point(413, 184)
        Me.Code_P_MeasurementUnits.Name = "Code_P_MeasurementUnits"
        Me.Code_P_MeasurementUnits.Size = New System.Drawing.Size(400, 36)
        Me.Code_P_MeasurementUnits.TabIndex = 6
        Me.Code_P_MeasurementUnits.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_MeasurementUnits
        Me.Code_P_MeasurementUnits.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Code_P_MeasurementUnits.Text_Size = 246
        Me.Code_P_MeasurementUnits.Value = 0.0R
        '
        'Code_P_TaxCategory
        '
        Me.Code_P_TaxCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_TaxCategory.Caption = "جدول مالیاتی:"
        Me.Code_P_TaxCategory.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_TaxCategory.IS_Validate = True
        Me.Code_P_TaxCategory.Label_Size = 120
        Me.Code_P_TaxCategory.Location = New System.Drawing.Point(6, 129)
        Me.Code_P_TaxCategory.Name = "Code_P_TaxCategory"
        Me.Code_P_TaxCategory.Size = New System.Drawing.Size(400, 36)
        Me.Code_P_TaxCategory.TabIndex = 5
        Me.Code_P_TaxCategory.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_TaxCategory
        Me.Code_P_TaxCategory.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Code_P_TaxCategory.Text_Size = 246
        Me.Code_P_TaxCategory.Value = 0.0R
        '
        'Code_Product
        '
        Me.Code_Product.BackColor = System.Drawing.Color.Empty
        Me.Code_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Product.Caption = "کد محصول:"
        Me.Code_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Product.IS_Validate = True
        Me.Code_Product.Label_Size = 150
        Me.Code_Product.Location = New System.Drawing.Point(413, 22)
        Me.Code_Product.Max_Len = 15
        Me.Code_Product.Name = "Code_Product"
        Me.Code_Product.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Row_ID_INT
        Me.Code_Product.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_Product.Size = New System.Drawing.Size(400, 36)
        Me.Code_Product.TabIndex = 0
        Me.Code_Product.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Code_Product.Text_Size = 250
        Me.Code_Product.Validate_Visible = True
        Me.Code_Product.Value = "0"
        '
        'Code_P_Category
        '
        Me.Code_P_Category.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_Category.Caption = "دسته بندی اصلی:"
        Me.Code_P_Category.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_Category.IS_Validate = True
        Me.Code_P_Category.Label_Size = 150
        Me.Code_P_Category.Location = New System.Drawing.Point(413, 129)
        Me.Code_P_Category.Name = "Code_P_Category"
        Me.Code_P_Category.Size = New System.Drawing.Size(400, 36)
        Me.Code_P_Category.TabIndex = 4
        Me.Code_P_Category.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_Category
        Me.Code_P_Category.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Code_P_Category.Text_Size = 216
        Me.Code_P_Category.Value = 0.0R
        '
        'Sku
        '
        Me.Sku.BackColor = System.Drawing.Color.Empty
        Me.Sku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sku.Caption = "شناسه کالا در دارایی:"
        Me.Sku.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Sku.IS_Validate = True
        Me.Sku.Label_Size = 150
        Me.Sku.Location = New System.Drawing.Point(7, 75)
        Me.Sku.Max_Len = 50
        Me.Sku.Name = "Sku"
        Me.Sku.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Sku.Size = New System.Drawing.Size(400, 36)
        Me.Sku.TabIndex = 3
        Me.Sku.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Sku.Text_Size = 250
        Me.Sku.Validate_Visible = True
        Me.Sku.Value = ""
        '
        'ProductTypeId
        '
        Me.ProductTypeId.BackColor = System.Drawing.Color.Empty
        Me.ProductTypeId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ProductTypeId.Caption = "نوع محصول:"
        Me.ProductTypeId.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ProductTypeId.IS_Validate = True
        Me.ProductTypeId.Items.AddRange(New Object() {"1 - ساده", "2 - دسته بندی شده"})
        Me.ProductTypeId.Label_Size = 150
        Me.ProductTypeId.Location = New System.Drawing.Point(7, 22)
        Me.ProductTypeId.Name = "ProductTypeId"
        Me.ProductTypeId.SelectedIndex = -1
        Me.ProductTypeId.Size = New System.Drawing.Size(400, 36)
        Me.ProductTypeId.TabIndex = 1
        Me.ProductTypeId.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.ProductTypeId.Text_Size = 250
        Me.ProductTypeId.Value = -1
        '
        'Name_Product
        '
        Me.Name_Product.BackColor = System.Drawing.Color.Empty
        Me.Name_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Product.Caption = "نام محصول:"
        Me.Name_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Product.IS_Validate = True
        Me.Name_Product.Label_Size = 150
        Me.Name_Product.Location = New System.Drawing.Point(413, 75)
        Me.Name_Product.Max_Len = 150
        Me.Name_Product.Name = "Name_Product"
        Me.Name_Product.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Product.Size = New System.Drawing.Size(400, 36)
        Me.Name_Product.TabIndex = 2
        Me.Name_Product.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.L4
        Me.Name_Product.Text_Size = 250
        Me.Name_Product.Validate_Visible = True
        Me.Name_Product.Value = ""
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(324, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'Code_SR
        '
        Me.Code_SR.BackColor = System.Drawing.Color.Empty
        Me.Code_SR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_SR.Caption = "کد محصول در نرم افزار های دیگر:"
        Me.Code_SR.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_SR.Label_Size = 234
        Me.Code_SR.Location = New System.Drawing.Point(7, 184)
        Me.Code_SR.Max_Len = 30
        Me.Code_SR.Name = "Code_SR"
        Me.Code_SR.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Num_Char
        Me.Code_SR.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Code_SR.Size = New System.Drawing.Size(400, 36)
        Me.Code_SR.TabIndex = 7
        Me.Code_SR.Text_Size = 166
        Me.Code_SR.Value = "0"
        '
        'Form_P_Product
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 528)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_P_Product"
        Me.Text = "محصولات"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As TaxBox.Checkbox
    Friend WithEvents Name_Product As ERP.Tools.UC_TextBox
    Friend WithEvents ProductTypeId As TaxBox.UC_ComboBox
    Friend WithEvents Gtin As ERP.Tools.UC_TextBox
    Friend WithEvents Sku As ERP.Tools.UC_TextBox
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents Price As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_TaxCategory As TaxBox.UC_SH
    Friend WithEvents LowStockNum As ERP.Tools.UC_TextBox
    Friend WithEvents StockQuantity As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_Category As TaxBox.UC_SH
    Friend WithEvents Code_Product As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_MeasurementUnits As TaxBox.UC_SH
    Friend WithEvents Code_SR As ERP.Tools.UC_TextBox
End Class
