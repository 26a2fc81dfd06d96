<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_RPT_List
    Inherits Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TMI_OPTION = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdKartex = New System.Windows.Forms.Button()
        Me.MSH = New ERP.Tools.UC_Grid()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UC_RPT_Product1 = New TaxBox.UC_RPT_Product()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.UC_RPT_Order1 = New TaxBox.UC_RPT_Order()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.UC_RPT_Sum1 = New TaxBox.UC_RPT_Sum()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CMD_Report_1 = New System.Windows.Forms.Button()
        Me.CMD_Report_2 = New System.Windows.Forms.Button()
        Me.CMD_Report_3 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CMD_Report_3)
        Me.GroupBox1.Controls.Add(Me.CMD_Report_2)
        Me.GroupBox1.Controls.Add(Me.CMD_Report_1)
        Me.GroupBox1.Controls.Add(Me.cmdPrint)
        Me.GroupBox1.Controls.Add(Me.cmdKartex)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdKartex, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdPrint, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CMD_Report_1, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CMD_Report_2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CMD_Report_3, 0)
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_New, Me.TMI_Edit, Me.TMI_Delete, Me.TMI_Print, Me.ToolStripSeparator1, Me.TMI_OPTION})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(160, 120)
        '
        'TMI_New
        '
        Me.TMI_New.Name = "TMI_New"
        Me.TMI_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.TMI_New.Size = New System.Drawing.Size(159, 22)
        Me.TMI_New.Text = "جدید"
        '
        'TMI_Edit
        '
        Me.TMI_Edit.Name = "TMI_Edit"
        Me.TMI_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TMI_Edit.Size = New System.Drawing.Size(159, 22)
        Me.TMI_Edit.Text = "اصلاح"
        '
        'TMI_Delete
        '
        Me.TMI_Delete.Name = "TMI_Delete"
        Me.TMI_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TMI_Delete.Size = New System.Drawing.Size(159, 22)
        Me.TMI_Delete.Text = "حذف"
        '
        'TMI_Print
        '
        Me.TMI_Print.Name = "TMI_Print"
        Me.TMI_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.TMI_Print.Size = New System.Drawing.Size(159, 22)
        Me.TMI_Print.Text = "چاپ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(156, 6)
        '
        'TMI_OPTION
        '
        Me.TMI_OPTION.Name = "TMI_OPTION"
        Me.TMI_OPTION.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.TMI_OPTION.Size = New System.Drawing.Size(159, 22)
        Me.TMI_OPTION.Text = "OPTION"
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Location = New System.Drawing.Point(113, 24)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(79, 35)
        Me.cmdPrint.TabIndex = 17
        Me.cmdPrint.Text = "چاپ"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdKartex
        '
        Me.cmdKartex.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdKartex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdKartex.Location = New System.Drawing.Point(198, 24)
        Me.cmdKartex.Name = "cmdKartex"
        Me.cmdKartex.Size = New System.Drawing.Size(90, 35)
        Me.cmdKartex.TabIndex = 15
        Me.cmdKartex.Text = "کارتکس"
        Me.cmdKartex.UseVisualStyleBackColor = False
        '
        'MSH
        '
        Me.MSH.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MSH.Caption = Nothing
        Me.MSH.Caption_Color = System.Drawing.Color.Black
        Me.MSH.Caption_Visible = False
        Me.MSH.ContextMenuStrip = Me.CMS_MSH
        Me.MSH.CurrentRowIndex = -1
        Me.MSH.DataSource = Nothing
        Me.MSH.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MSH.Location = New System.Drawing.Point(3, 12)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(514, 542)
        Me.MSH.TabIndex = 12
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = True
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(519, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(484, 546)
        Me.TabControl1.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.UC_RPT_Product1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(476, 504)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "محصولات"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'UC_RPT_Product1
        '
        Me.UC_RPT_Product1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UC_RPT_Product1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.UC_RPT_Product1.Location = New System.Drawing.Point(3, 3)
        Me.UC_RPT_Product1.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.UC_RPT_Product1.Name = "UC_RPT_Product1"
        Me.UC_RPT_Product1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UC_RPT_Product1.Size = New System.Drawing.Size(470, 498)
        Me.UC_RPT_Product1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.UC_RPT_Order1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 38)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(476, 504)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "فروش"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'UC_RPT_Order1
        '
        Me.UC_RPT_Order1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UC_RPT_Order1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.UC_RPT_Order1.Location = New System.Drawing.Point(3, 3)
        Me.UC_RPT_Order1.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.UC_RPT_Order1.Name = "UC_RPT_Order1"
        Me.UC_RPT_Order1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UC_RPT_Order1.Size = New System.Drawing.Size(470, 498)
        Me.UC_RPT_Order1.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.UC_RPT_Sum1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 38)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(476, 504)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "گردش محصول"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'UC_RPT_Sum1
        '
        Me.UC_RPT_Sum1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UC_RPT_Sum1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold)
        Me.UC_RPT_Sum1.Location = New System.Drawing.Point(3, 3)
        Me.UC_RPT_Sum1.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.UC_RPT_Sum1.Name = "UC_RPT_Sum1"
        Me.UC_RPT_Sum1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.UC_RPT_Sum1.Size = New System.Drawing.Size(470, 498)
        Me.UC_RPT_Sum1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'CMD_Report_1
        '
        Me.CMD_Report_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_Report_1.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Report_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Report_1.Location = New System.Drawing.Point(819, 24)
        Me.CMD_Report_1.Name = "CMD_Report_1"
        Me.CMD_Report_1.Size = New System.Drawing.Size(178, 35)
        Me.CMD_Report_1.TabIndex = 18
        Me.CMD_Report_1.Text = "گزارش محصولات"
        Me.CMD_Report_1.UseVisualStyleBackColor = False
        '
        'CMD_Report_2
        '
        Me.CMD_Report_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_Report_2.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Report_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Report_2.Location = New System.Drawing.Point(635, 24)
        Me.CMD_Report_2.Name = "CMD_Report_2"
        Me.CMD_Report_2.Size = New System.Drawing.Size(178, 35)
        Me.CMD_Report_2.TabIndex = 19
        Me.CMD_Report_2.Text = "گزارش"
        Me.CMD_Report_2.UseVisualStyleBackColor = False
        '
        'CMD_Report_3
        '
        Me.CMD_Report_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_Report_3.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Report_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Report_3.Location = New System.Drawing.Point(451, 24)
        Me.CMD_Report_3.Name = "CMD_Report_3"
        Me.CMD_Report_3.Size = New System.Drawing.Size(178, 35)
        Me.CMD_Report_3.TabIndex = 20
        Me.CMD_Report_3.Text = "گزارش"
        Me.CMD_Report_3.UseVisualStyleBackColor = False
        '
        'Form_RPT_List
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1012, 623)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MSH)
        Me.Name = "Form_RPT_List"
        Me.Text = "گزارش"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.MSH, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdKartex As System.Windows.Forms.Button
    Friend WithEvents MSH As ERP.Tools.UC_Grid
    Friend WithEvents TMI_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_OPTION As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents UC_RPT_Product1 As TaxBox.UC_RPT_Product
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents UC_RPT_Order1 As TaxBox.UC_RPT_Order
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents UC_RPT_Sum1 As TaxBox.UC_RPT_Sum
    Friend WithEvents CMD_Report_1 As System.Windows.Forms.Button
    Friend WithEvents CMD_Report_2 As System.Windows.Forms.Button
    Friend WithEvents CMD_Report_3 As System.Windows.Forms.Button
End Class
