<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Report_Store
    Inherits Form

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
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Order = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Order_Items = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_In_Out = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_CheckOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_POS = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Balance = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_DepositeBank = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Return = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Order_Changhe = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdReport = New System.Windows.Forms.Button()
        Me.MSH = New ERP.Tools.UC_Grid()
        Me.UC_Date2 = New TaxBox.UC_Date()
        Me.UC_Date1 = New TaxBox.UC_Date()
        Me.CHB_Date = New TaxBox.Checkbox()
        Me.CB_Baze = New TaxBox.UC_ComboBox()
        Me.CHB_Store = New TaxBox.Checkbox()
        Me.List_Store = New TaxBox.UC_List_Multi()
        Me.GroupBox1.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdExit
        '
        Me.CmdExit.Location = New System.Drawing.Point(7, 23)
        Me.CmdExit.Size = New System.Drawing.Size(100, 36)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.List_Store)
        Me.GroupBox1.Controls.Add(Me.CB_Baze)
        Me.GroupBox1.Controls.Add(Me.UC_Date2)
        Me.GroupBox1.Controls.Add(Me.CHB_Store)
        Me.GroupBox1.Controls.Add(Me.UC_Date1)
        Me.GroupBox1.Controls.Add(Me.CHB_Date)
        Me.GroupBox1.Controls.Add(Me.cmdReport)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox1.Size = New System.Drawing.Size(1151, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdReport, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CHB_Date, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.UC_Date1, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CHB_Store, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.UC_Date2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CB_Baze, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.List_Store, 0)
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_Order, Me.TMI_Order_Items, Me.TMI_In_Out, Me.TMI_CheckOut, Me.TMI_POS, Me.TMI_Balance, Me.TMI_DepositeBank, Me.TMI_Return, Me.TMI_Order_Changhe})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(181, 246)
        '
        'TMI_Order
        '
        Me.TMI_Order.Name = "TMI_Order"
        Me.TMI_Order.Size = New System.Drawing.Size(180, 22)
        Me.TMI_Order.Text = "گزارش فروش"
        '
        'TMI_Order_Items
        '
        Me.TMI_Order_Items.Name = "TMI_Order_Items"
        Me.TMI_Order_Items.Size = New System.Drawing.Size(180, 22)
        Me.TMI_Order_Items.Text = "گزارش ریز فروش"
        '
        'TMI_In_Out
        '
        Me.TMI_In_Out.Name = "TMI_In_Out"
        Me.TMI_In_Out.Size = New System.Drawing.Size(180, 22)
        Me.TMI_In_Out.Text = "گزارش ورود و خروج"
        '
        'TMI_CheckOut
        '
        Me.TMI_CheckOut.Name = "TMI_CheckOut"
        Me.TMI_CheckOut.Size = New System.Drawing.Size(180, 22)
        Me.TMI_CheckOut.Text = "گزارش بستن صندوق"
        '
        'TMI_POS
        '
        Me.TMI_POS.Name = "TMI_POS"
        Me.TMI_POS.Size = New System.Drawing.Size(180, 22)
        Me.TMI_POS.Text = "گزارش POS"
        '
        'TMI_Balance
        '
        Me.TMI_Balance.Name = "TMI_Balance"
        Me.TMI_Balance.Size = New System.Drawing.Size(180, 22)
        Me.TMI_Balance.Text = "گزارش کسر و اضافات"
        '
        'TMI_DepositeBank
        '
        Me.TMI_DepositeBank.Name = "TMI_DepositeBank"
        Me.TMI_DepositeBank.Size = New System.Drawing.Size(180, 22)
        Me.TMI_DepositeBank.Text = "گزارش واریز به بانک"
        '
        'TMI_Return
        '
        Me.TMI_Return.Name = "TMI_Return"
        Me.TMI_Return.Size = New System.Drawing.Size(180, 22)
        Me.TMI_Return.Text = "گزارش مرجوعی"
        '
        'TMI_Order_Changhe
        '
        Me.TMI_Order_Changhe.Name = "TMI_Order_Changhe"
        Me.TMI_Order_Changhe.Size = New System.Drawing.Size(180, 22)
        Me.TMI_Order_Changhe.Text = "گزارش تغییر سایز"
        '
        'cmdReport
        '
        Me.cmdReport.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdReport.Location = New System.Drawing.Point(113, 23)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.Size = New System.Drawing.Size(79, 36)
        Me.cmdReport.TabIndex = 17
        Me.cmdReport.Text = "گزارش"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'MSH
        '
        Me.MSH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.MSH.Caption = Nothing
        Me.MSH.Caption_Color = System.Drawing.Color.Black
        Me.MSH.Caption_Visible = False
        Me.MSH.ContextMenuStrip = Me.CMS_MSH
        Me.MSH.CurrentRowIndex = -1
        Me.MSH.DataSource = Nothing
        Me.MSH.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.MSH.Location = New System.Drawing.Point(3, 68)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(1151, 552)
        Me.MSH.TabIndex = 12
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = True
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Visible = False
        '
        'UC_Date2
        '
        Me.UC_Date2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UC_Date2.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date2.Caption = "تا:"
        Me.UC_Date2.Enabled = False
        Me.UC_Date2.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date2.Label_Size = 30
        Me.UC_Date2.Location = New System.Drawing.Point(600, 23)
        Me.UC_Date2.Miladi_Value = New Date(0)
        Me.UC_Date2.Name = "UC_Date2"
        Me.UC_Date2.Size = New System.Drawing.Size(207, 36)
        Me.UC_Date2.TabIndex = 2
        Me.UC_Date2.Text_Size = 177
        Me.UC_Date2.Value = ""
        '
        'UC_Date1
        '
        Me.UC_Date1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UC_Date1.BackColor = System.Drawing.SystemColors.Window
        Me.UC_Date1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UC_Date1.Caption = "از:"
        Me.UC_Date1.Enabled = False
        Me.UC_Date1.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.UC_Date1.Label_Size = 31
        Me.UC_Date1.Location = New System.Drawing.Point(813, 23)
        Me.UC_Date1.Miladi_Value = New Date(0)
        Me.UC_Date1.Name = "UC_Date1"
        Me.UC_Date1.Size = New System.Drawing.Size(207, 36)
        Me.UC_Date1.TabIndex = 1
        Me.UC_Date1.Text_Size = 176
        Me.UC_Date1.Value = ""
        '
        'CHB_Date
        '
        Me.CHB_Date.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Date.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Date.Location = New System.Drawing.Point(1026, 23)
        Me.CHB_Date.Name = "CHB_Date"
        Me.CHB_Date.Size = New System.Drawing.Size(68, 36)
        Me.CHB_Date.TabIndex = 0
        Me.CHB_Date.Text = "تاریخ:"
        Me.CHB_Date.UseVisualStyleBackColor = False
        Me.CHB_Date.Value = 0
        '
        'CB_Baze
        '
        Me.CB_Baze.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CB_Baze.BackColor = System.Drawing.Color.Empty
        Me.CB_Baze.Caption = "بازه:"
        Me.CB_Baze.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CB_Baze.Items.AddRange(New Object() {"1 - روزانه", "2 - ماهیانه", "3 - سالیانه"})
        Me.CB_Baze.Label_Size = 50
        Me.CB_Baze.Location = New System.Drawing.Point(463, 23)
        Me.CB_Baze.Name = "CB_Baze"
        Me.CB_Baze.SelectedIndex = -1
        Me.CB_Baze.Size = New System.Drawing.Size(131, 36)
        Me.CB_Baze.TabIndex = 18
        Me.CB_Baze.Text_Size = 81
        Me.CB_Baze.Value = -1
        '
        'CHB_Store
        '
        Me.CHB_Store.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CHB_Store.BackColor = System.Drawing.Color.Transparent
        Me.CHB_Store.Location = New System.Drawing.Point(367, 23)
        Me.CHB_Store.Name = "CHB_Store"
        Me.CHB_Store.Size = New System.Drawing.Size(90, 36)
        Me.CHB_Store.TabIndex = 3
        Me.CHB_Store.Text = "شعبه:"
        Me.CHB_Store.UseVisualStyleBackColor = False
        Me.CHB_Store.Value = 0
        '
        'List_Store
        '
        Me.List_Store.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.List_Store.Caption = "شعبه:"
        Me.List_Store.Caption_Visible = False
        Me.List_Store.Enabled = False
        Me.List_Store.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.List_Store.Label_Size = 0
        Me.List_Store.Location = New System.Drawing.Point(198, 23)
        Me.List_Store.Name = "List_Store"
        Me.List_Store.Size = New System.Drawing.Size(174, 36)
        Me.List_Store.TabIndex = 47
        Me.List_Store.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_Store
        Me.List_Store.Text_Size = 138
        Me.List_Store.Value = Nothing
        '
        'Form_Report_Store
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1157, 623)
        Me.Controls.Add(Me.MSH)
        Me.IS_GP_Bottom = False
        Me.Name = "Form_Report_Store"
        Me.Text = "گزارش روزانه شعبات"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.MSH, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CMS_MSH As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdReport As System.Windows.Forms.Button
    Friend WithEvents MSH As ERP.Tools.UC_Grid
    Friend WithEvents TMI_Order As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_In_Out As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_CheckOut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UC_Date2 As TaxBox.UC_Date
    Friend WithEvents UC_Date1 As TaxBox.UC_Date
    Friend WithEvents CHB_Date As TaxBox.Checkbox
    Friend WithEvents CB_Baze As TaxBox.UC_ComboBox
    Friend WithEvents CHB_Store As TaxBox.Checkbox
    Friend WithEvents List_Store As TaxBox.UC_List_Multi
    Friend WithEvents TMI_Order_Items As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_POS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Balance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_DepositeBank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Return As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TMI_Order_Changhe As System.Windows.Forms.ToolStripMenuItem
End Class
