<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MdiMainForm
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiMainForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.انبارداریToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تعاریفToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_P_Product = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_P_Units = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_P_Product_Exell = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_P_Category = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_P_TaxCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_W_Provider = New System.Windows.Forms.ToolStripMenuItem()
        Me.ورودوخروجانبارToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_W_Input = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_Stock_Taking = New System.Windows.Forms.ToolStripMenuItem()
        Me.فروشToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_Customer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_CustomerImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_Faktor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_Revoke = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Import_SarresidFaktor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import_SarresidKhadamat = New System.Windows.Forms.ToolStripMenuItem()
        Me.Import_SarresidSarfasl = New System.Windows.Forms.ToolStripMenuItem()
        Me.گزارشاتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_R_Products = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_R_Dashboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_R_Maly = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.تنظیمToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_Users = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_Country = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_City = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_Store = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_Bank = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_Cashier = New System.Windows.Forms.ToolStripMenuItem()
        Me.MT_S_POS = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MT_S_Back = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.BL_Update = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TS_UserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.SteelBlue
        Me.MenuStrip.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.انبارداریToolStripMenuItem, Me.فروشToolStripMenuItem, Me.گزارشاتToolStripMenuItem, Me.تنظیمToolStripMenuItem, Me.FileMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(12, 4, 0, 4)
        Me.MenuStrip.Size = New System.Drawing.Size(967, 41)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'انبارداریToolStripMenuItem
        '
        Me.انبارداریToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.تعاریفToolStripMenuItem, Me.ورودوخروجانبارToolStripMenuItem, Me.MT_Stock_Taking})
        Me.انبارداریToolStripMenuItem.Name = "انبارداریToolStripMenuItem"
        Me.انبارداریToolStripMenuItem.Size = New System.Drawing.Size(80, 33)
        Me.انبارداریToolStripMenuItem.Text = "انبارداری"
        '
        'تعاریفToolStripMenuItem
        '
        Me.تعاریفToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MT_P_Product, Me.MT_P_Units, Me.MT_P_Product_Exell, Me.ToolStripSeparator1, Me.MT_P_Category, Me.MT_P_TaxCategory, Me.ToolStripSeparator2, Me.MT_W_Provider})
        Me.تعاریفToolStripMenuItem.Name = "تعاریفToolStripMenuItem"
        Me.تعاریفToolStripMenuItem.Size = New System.Drawing.Size(192, 34)
        Me.تعاریفToolStripMenuItem.Text = "تعاریف"
        '
        'MT_P_Product
        '
        Me.MT_P_Product.Name = "MT_P_Product"
        Me.MT_P_Product.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MT_P_Product.Size = New System.Drawing.Size(230, 34)
        Me.MT_P_Product.Text = "تعریف محصولات"
        '
        'MT_P_Units
        '
        Me.MT_P_Units.Name = "MT_P_Units"
        Me.MT_P_Units.Size = New System.Drawing.Size(230, 34)
        Me.MT_P_Units.Text = "واحدهای اندازهگیری"
        '
        'MT_P_Product_Exell
        '
        Me.MT_P_Product_Exell.Name = "MT_P_Product_Exell"
        Me.MT_P_Product_Exell.Size = New System.Drawing.Size(230, 34)
        Me.MT_P_Product_Exell.Text = "تعریف گروهی محصول"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'MT_P_Category
        '
        Me.MT_P_Category.Name = "MT_P_Category"
        Me.MT_P_Category.Size = New System.Drawing.Size(230, 34)
        Me.MT_P_Category.Text = "دسته بندی محصولات"
        '
        'MT_P_TaxCategory
        '
        Me.MT_P_TaxCategory.Name = "MT_P_TaxCategory"
        Me.MT_P_TaxCategory.Size = New System.Drawing.Size(230, 34)
        Me.MT_P_TaxCategory.Text = "جدول مالیاتی"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'MT_W_Provider
        '
        Me.MT_W_Provider.Name = "MT_W_Provider"
        Me.MT_W_Provider.Size = New System.Drawing.Size(230, 34)
        Me.MT_W_Provider.Text = "تامین کنندگان"
        '
        'ورودوخروجانبارToolStripMenuItem
        '
        Me.ورودوخروجانبارToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MT_W_Input})
        Me.ورودوخروجانبارToolStripMenuItem.Name = "ورودوخروجانبارToolStripMenuItem"
        Me.ورودوخروجانبارToolStripMenuItem.Size = New System.Drawing.Size(192, 34)
        Me.ورودوخروجانبارToolStripMenuItem.Text = "ورود و خروج انبار"
        '
        'MT_W_Input
        '
        Me.MT_W_Input.Name = "MT_W_Input"
        Me.MT_W_Input.Size = New System.Drawing.Size(198, 34)
        Me.MT_W_Input.Text = "رسید ورود به انبار"
        '
        'MT_Stock_Taking
        '
        Me.MT_Stock_Taking.Name = "MT_Stock_Taking"
        Me.MT_Stock_Taking.Size = New System.Drawing.Size(192, 34)
        Me.MT_Stock_Taking.Text = "انبارگردانی"
        '
        'فروشToolStripMenuItem
        '
        Me.فروشToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MT_Customer, Me.MT_CustomerImport, Me.ToolStripSeparator3, Me.MT_Faktor, Me.ToolStripSeparator4, Me.MT_Revoke, Me.ToolStripSeparator7, Me.Import_SarresidFaktor, Me.Import_SarresidKhadamat, Me.Import_SarresidSarfasl})
        Me.فروشToolStripMenuItem.Name = "فروشToolStripMenuItem"
        Me.فروشToolStripMenuItem.Size = New System.Drawing.Size(67, 33)
        Me.فروشToolStripMenuItem.Text = "فروش"
        '
        'MT_Customer
        '
        Me.MT_Customer.Name = "MT_Customer"
        Me.MT_Customer.Size = New System.Drawing.Size(305, 34)
        Me.MT_Customer.Text = "لیست مشتریان"
        '
        'MT_CustomerImport
        '
        Me.MT_CustomerImport.Name = "MT_CustomerImport"
        Me.MT_CustomerImport.Size = New System.Drawing.Size(305, 34)
        Me.MT_CustomerImport.Text = "ایمپورت مشتریان"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(302, 6)
        '
        'MT_Faktor
        '
        Me.MT_Faktor.Name = "MT_Faktor"
        Me.MT_Faktor.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MT_Faktor.Size = New System.Drawing.Size(305, 34)
        Me.MT_Faktor.Text = "فاکتور فروش"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(302, 6)
        '
        'MT_Revoke
        '
        Me.MT_Revoke.Name = "MT_Revoke"
        Me.MT_Revoke.Size = New System.Drawing.Size(305, 34)
        Me.MT_Revoke.Text = "ابطال فاکتورهای خارج از برنامه"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(302, 6)
        '
        'Import_SarresidFaktor
        '
        Me.Import_SarresidFaktor.Name = "Import_SarresidFaktor"
        Me.Import_SarresidFaktor.Size = New System.Drawing.Size(305, 34)
        Me.Import_SarresidFaktor.Text = "دریافت فاکتور از نرم افزار سررسید"
        '
        'Import_SarresidKhadamat
        '
        Me.Import_SarresidKhadamat.Name = "Import_SarresidKhadamat"
        Me.Import_SarresidKhadamat.Size = New System.Drawing.Size(305, 34)
        Me.Import_SarresidKhadamat.Text = "دریافت فاکتور خدمات از سررسید"
        '
        'Import_SarresidSarfasl
        '
        Me.Import_SarresidSarfasl.Name = "Import_SarresidSarfasl"
        Me.Import_SarresidSarfasl.Size = New System.Drawing.Size(305, 34)
        Me.Import_SarresidSarfasl.Text = "سرفصلها از نرم افزار سررسید"
        '
        'گزارشاتToolStripMenuItem
        '
        Me.گزارشاتToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MT_R_Products, Me.MT_R_Dashboard, Me.ToolStripSeparator8, Me.MT_R_Maly, Me.ToolStripSeparator6})
        Me.گزارشاتToolStripMenuItem.Name = "گزارشاتToolStripMenuItem"
        Me.گزارشاتToolStripMenuItem.Size = New System.Drawing.Size(83, 33)
        Me.گزارشاتToolStripMenuItem.Text = "گزارشات"
        '
        'MT_R_Products
        '
        Me.MT_R_Products.Name = "MT_R_Products"
        Me.MT_R_Products.Size = New System.Drawing.Size(197, 34)
        Me.MT_R_Products.Text = "گزارش محصولات"
        '
        'MT_R_Dashboard
        '
        Me.MT_R_Dashboard.Name = "MT_R_Dashboard"
        Me.MT_R_Dashboard.Size = New System.Drawing.Size(197, 34)
        Me.MT_R_Dashboard.Text = "داشبورد مدیریت"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(194, 6)
        '
        'MT_R_Maly
        '
        Me.MT_R_Maly.Name = "MT_R_Maly"
        Me.MT_R_Maly.Size = New System.Drawing.Size(197, 34)
        Me.MT_R_Maly.Text = "گزارش مالی"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(194, 6)
        '
        'تنظیمToolStripMenuItem
        '
        Me.تنظیمToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MT_S_Users, Me.MT_S_Country, Me.MT_S_City, Me.MT_S_Store, Me.MT_S_Bank, Me.MT_S_Cashier, Me.MT_S_POS, Me.ToolStripSeparator5, Me.MT_S_Back})
        Me.تنظیمToolStripMenuItem.Name = "تنظیمToolStripMenuItem"
        Me.تنظیمToolStripMenuItem.Size = New System.Drawing.Size(79, 33)
        Me.تنظیمToolStripMenuItem.Text = "تنظیمات"
        '
        'MT_S_Users
        '
        Me.MT_S_Users.Name = "MT_S_Users"
        Me.MT_S_Users.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.MT_S_Users.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Users.Text = "تعریف کاربران"
        '
        'MT_S_Country
        '
        Me.MT_S_Country.Name = "MT_S_Country"
        Me.MT_S_Country.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Country.Text = "تعریف کشورها"
        '
        'MT_S_City
        '
        Me.MT_S_City.Name = "MT_S_City"
        Me.MT_S_City.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_City.Text = "تعریف شهرها"
        '
        'MT_S_Store
        '
        Me.MT_S_Store.Name = "MT_S_Store"
        Me.MT_S_Store.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Store.Text = "تعریف شعبات"
        '
        'MT_S_Bank
        '
        Me.MT_S_Bank.Name = "MT_S_Bank"
        Me.MT_S_Bank.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Bank.Text = "تعریف حسابهای بانکی"
        '
        'MT_S_Cashier
        '
        Me.MT_S_Cashier.Name = "MT_S_Cashier"
        Me.MT_S_Cashier.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Cashier.Text = "تعریف صندوقداران"
        '
        'MT_S_POS
        '
        Me.MT_S_POS.Name = "MT_S_POS"
        Me.MT_S_POS.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_POS.Text = "تعریف POS بانکی"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(241, 6)
        '
        'MT_S_Back
        '
        Me.MT_S_Back.Name = "MT_S_Back"
        Me.MT_S_Back.Size = New System.Drawing.Size(244, 34)
        Me.MT_S_Back.Text = "پشتیبانگیری از اطلاعات"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(61, 33)
        Me.FileMenu.Text = "خروج"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(201, 34)
        Me.ExitToolStripMenuItem.Text = "خروج"
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.BackColor = System.Drawing.Color.SteelBlue
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.BL_Update, Me.ToolStripStatusLabel1, Me.TS_UserName})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 555)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(28, 0, 2, 0)
        Me.StatusStrip.Size = New System.Drawing.Size(967, 30)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 25)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'BL_Update
        '
        Me.BL_Update.BackColor = System.Drawing.Color.Red
        Me.BL_Update.Name = "BL_Update"
        Me.BL_Update.Size = New System.Drawing.Size(94, 25)
        Me.BL_Update.Text = "آپدیت نسخه جدید "
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(58, 25)
        Me.ToolStripStatusLabel1.Text = "                 "
        '
        'TS_UserName
        '
        Me.TS_UserName.Name = "TS_UserName"
        Me.TS_UserName.Size = New System.Drawing.Size(30, 25)
        Me.TS_UserName.Text = "کاربر"
        '
        'TabControl1
        '
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(967, 514)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.Visible = False
        '
        'MdiMainForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(967, 585)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.Name = "MdiMainForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "نرم افزار مخزن سامانه جامع مالیاتی آلفا"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents تنظیمToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_Users As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents انبارداریToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents تعاریفToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P_Product As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P_Category As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MT_P_TaxCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_Country As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_City As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_Store As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ورودوخروجانبارToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_W_Input As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MT_W_Provider As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_Bank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_Cashier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Stock_Taking As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_S_POS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MT_P_Product_Exell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TS_UserName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents فروشToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Customer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MT_Faktor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_P_Units As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents گزارشاتToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_R_Products As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_R_Dashboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MT_R_Maly As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BL_Update As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Import_SarresidFaktor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Import_SarresidKhadamat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MT_S_Back As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_CustomerImport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Import_SarresidSarfasl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT_Revoke As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
