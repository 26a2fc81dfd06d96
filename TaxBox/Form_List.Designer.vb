<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_List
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
        Me.TMI_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TMI_OPTION1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_OPTION2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdOption1 = New Button()
        Me.cmdEmail = New Button()
        Me.cmdVOIP = New Button()
        Me.cmdSMS = New Button()
        Me.cmdSelect = New Button()
        Me.cmdDelete = New Button()
        Me.cmdPrint = New Button()
        Me.CmdNew = New Button()
        Me.CmdEdit = New Button()
        Me.MSH = New ERP.Tools.UC_Grid()
        Me.cmdOption2 = New Button()
        Me.GroupBox1.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdOption2)
        Me.GroupBox1.Controls.Add(Me.cmdOption1)
        Me.GroupBox1.Controls.Add(Me.cmdEmail)
        Me.GroupBox1.Controls.Add(Me.cmdVOIP)
        Me.GroupBox1.Controls.Add(Me.cmdSMS)
        Me.GroupBox1.Controls.Add(Me.cmdSelect)
        Me.GroupBox1.Controls.Add(Me.cmdDelete)
        Me.GroupBox1.Controls.Add(Me.cmdPrint)
        Me.GroupBox1.Controls.Add(Me.CmdNew)
        Me.GroupBox1.Controls.Add(Me.CmdEdit)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 552)
        Me.GroupBox1.Size = New System.Drawing.Size(1006, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdEdit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdNew, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdPrint, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdDelete, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdSelect, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdSMS, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdVOIP, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdEmail, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdOption1, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.cmdOption2, 0)
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_New, Me.TMI_Edit, Me.TMI_Delete, Me.TMI_Print, Me.ToolStripSeparator1, Me.TMI_OPTION1, Me.TMI_OPTION2})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(159, 142)
        '
        'TMI_New
        '
        Me.TMI_New.Name = "TMI_New"
        Me.TMI_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.TMI_New.Size = New System.Drawing.Size(158, 22)
        Me.TMI_New.Text = "جدید"
        '
        'TMI_Edit
        '
        Me.TMI_Edit.Name = "TMI_Edit"
        Me.TMI_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TMI_Edit.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Edit.Text = "اصلاح"
        '
        'TMI_Delete
        '
        Me.TMI_Delete.Name = "TMI_Delete"
        Me.TMI_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TMI_Delete.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Delete.Text = "حذف"
        '
        'TMI_Print
        '
        Me.TMI_Print.Name = "TMI_Print"
        Me.TMI_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.TMI_Print.Size = New System.Drawing.Size(158, 22)
        Me.TMI_Print.Text = "چاپ"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(155, 6)
        '
        'TMI_OPTION1
        '
        Me.TMI_OPTION1.Name = "TMI_OPTION1"
        Me.TMI_OPTION1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.TMI_OPTION1.Size = New System.Drawing.Size(158, 22)
        Me.TMI_OPTION1.Text = "OPTION"
        '
        'TMI_OPTION2
        '
        Me.TMI_OPTION2.Name = "TMI_OPTION2"
        Me.TMI_OPTION2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TMI_OPTION2.Size = New System.Drawing.Size(158, 22)
        Me.TMI_OPTION2.Text = "OPTION"
        '
        'cmdOption1
        '
        Me.cmdOption1.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdOption1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOption1.Location = New System.Drawing.Point(195, 24)
        Me.cmdOption1.Name = "cmdOption1"
        Me.cmdOption1.Size = New System.Drawing.Size(90, 35)
        Me.cmdOption1.TabIndex = 21
        Me.cmdOption1.Text = "Option"
        Me.cmdOption1.UseVisualStyleBackColor = False
        Me.cmdOption1.Visible = False
        '
        'cmdEmail
        '
        Me.cmdEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEmail.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEmail.Location = New System.Drawing.Point(460, 24)
        Me.cmdEmail.Name = "cmdEmail"
        Me.cmdEmail.Size = New System.Drawing.Size(85, 35)
        Me.cmdEmail.TabIndex = 20
        Me.cmdEmail.Text = "Email"
        Me.cmdEmail.UseVisualStyleBackColor = False
        '
        'cmdVOIP
        '
        Me.cmdVOIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVOIP.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdVOIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdVOIP.Location = New System.Drawing.Point(551, 24)
        Me.cmdVOIP.Name = "cmdVOIP"
        Me.cmdVOIP.Size = New System.Drawing.Size(76, 35)
        Me.cmdVOIP.TabIndex = 22
        Me.cmdVOIP.Text = "VOIP"
        Me.cmdVOIP.UseVisualStyleBackColor = False
        '
        'cmdSMS
        '
        Me.cmdSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSMS.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSMS.Location = New System.Drawing.Point(387, 24)
        Me.cmdSMS.Name = "cmdSMS"
        Me.cmdSMS.Size = New System.Drawing.Size(67, 35)
        Me.cmdSMS.TabIndex = 19
        Me.cmdSMS.Text = "SMS"
        Me.cmdSMS.UseVisualStyleBackColor = False
        '
        'cmdSelect
        '
        Me.cmdSelect.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSelect.Location = New System.Drawing.Point(113, 24)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(77, 35)
        Me.cmdSelect.TabIndex = 18
        Me.cmdSelect.Text = "انتخاب"
        Me.cmdSelect.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Location = New System.Drawing.Point(718, 24)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(90, 35)
        Me.cmdDelete.TabIndex = 16
        Me.cmdDelete.Text = "حذف"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPrint.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPrint.Location = New System.Drawing.Point(633, 24)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(79, 35)
        Me.cmdPrint.TabIndex = 17
        Me.cmdPrint.Text = "چاپ"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'CmdNew
        '
        Me.CmdNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdNew.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdNew.Location = New System.Drawing.Point(910, 24)
        Me.CmdNew.Name = "CmdNew"
        Me.CmdNew.Size = New System.Drawing.Size(90, 35)
        Me.CmdNew.TabIndex = 14
        Me.CmdNew.Text = "جديد"
        Me.CmdNew.UseVisualStyleBackColor = False
        '
        'CmdEdit
        '
        Me.CmdEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEdit.BackColor = System.Drawing.Color.SteelBlue
        Me.CmdEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmdEdit.Location = New System.Drawing.Point(814, 24)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(90, 35)
        Me.CmdEdit.TabIndex = 15
        Me.CmdEdit.Text = "اصلاح"
        Me.CmdEdit.UseVisualStyleBackColor = False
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
        Me.MSH.Location = New System.Drawing.Point(3, 2)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(1006, 552)
        Me.MSH.TabIndex = 12
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = True
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Text2 = ""
        '
        'cmdOption2
        '
        Me.cmdOption2.BackColor = System.Drawing.Color.SteelBlue
        Me.cmdOption2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOption2.Location = New System.Drawing.Point(290, 24)
        Me.cmdOption2.Name = "cmdOption2"
        Me.cmdOption2.Size = New System.Drawing.Size(90, 35)
        Me.cmdOption2.TabIndex = 23
        Me.cmdOption2.Text = "Option2"
        Me.cmdOption2.UseVisualStyleBackColor = False
        Me.cmdOption2.Visible = False
        '
        'Form_List
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1012, 623)
        Me.Controls.Add(Me.MSH)
        Me.Name = "Form_List"
        Me.Text = "Form_List"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.MSH, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.CMS_MSH.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CMS_MSH As ContextMenuStrip
    Friend WithEvents cmdOption1 As Button
    Friend WithEvents cmdEmail As Button
    Friend WithEvents cmdVOIP As Button
    Friend WithEvents cmdSMS As Button
    Friend WithEvents cmdSelect As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdPrint As Button
    Friend WithEvents CmdNew As Button
    Friend WithEvents CmdEdit As Button
    Friend WithEvents MSH As ERP.Tools.UC_Grid
    Friend WithEvents TMI_New As ToolStripMenuItem
    Friend WithEvents TMI_Edit As ToolStripMenuItem
    Friend WithEvents TMI_Delete As ToolStripMenuItem
    Friend WithEvents TMI_Print As ToolStripMenuItem
    Friend WithEvents TMI_OPTION1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents cmdOption2 As Button
    Friend WithEvents TMI_OPTION2 As ToolStripMenuItem
End Class
