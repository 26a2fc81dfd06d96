<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Import_Product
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
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ShortDescription = New ERP.Tools.UC_TextBox()
        Me.GroupBox3 = New ERP.Tools.GroupBox()
        Me.Label1 = New ERP.Tools.Label()
        Me.CMD_Import_Excel_C = New Button()
        Me.MSH = New TaxBox.UC_Grid()
        Me.CMS_MSH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TMI_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.TMI_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.CMS_MSH.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(762, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(608, 24)
        Me.CmdSave2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 574)
        Me.GroupBox1.Size = New System.Drawing.Size(906, 68)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(906, 568)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage3.Controls.Add(Me.ShortDescription)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.MSH)
        Me.TabPage3.Location = New System.Drawing.Point(4, 38)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(898, 526)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "تعریف گروهی محصول"
        '
        'ShortDescription
        '
        Me.ShortDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ShortDescription.BackColor = System.Drawing.Color.Empty
        Me.ShortDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ShortDescription.Caption = "توضیحات:"
        Me.ShortDescription.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ShortDescription.Label_Size = 86
        Me.ShortDescription.Location = New System.Drawing.Point(6, 487)
        Me.ShortDescription.Max_Len = 99
        Me.ShortDescription.Name = "ShortDescription"
        Me.ShortDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ShortDescription.Size = New System.Drawing.Size(887, 36)
        Me.ShortDescription.TabIndex = 2
        Me.ShortDescription.Text_Size = 801
        Me.ShortDescription.Value = ""
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.CMD_Import_Excel_C)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(887, 64)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(562, 29)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "به ترتیب: [کد محصول],[نام محصول],[مبلغ],[کد دسته],[شناسه دارایی],[کد واحد شمارش]"
        '
        'CMD_Import_Excel_C
        '
        Me.CMD_Import_Excel_C.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CMD_Import_Excel_C.BackColor = System.Drawing.Color.SteelBlue
        Me.CMD_Import_Excel_C.BackgroundImage = My.Resources.Resources.Excel
        Me.CMD_Import_Excel_C.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.CMD_Import_Excel_C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD_Import_Excel_C.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CMD_Import_Excel_C.Location = New System.Drawing.Point(806, 19)
        Me.CMD_Import_Excel_C.Name = "CMD_Import_Excel_C"
        Me.CMD_Import_Excel_C.Size = New System.Drawing.Size(74, 36)
        Me.CMD_Import_Excel_C.TabIndex = 24
        Me.CMD_Import_Excel_C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CMD_Import_Excel_C.UseVisualStyleBackColor = False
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
        Me.MSH.Location = New System.Drawing.Point(6, 76)
        Me.MSH.Name = "MSH"
        Me.MSH.Size = New System.Drawing.Size(887, 405)
        Me.MSH.TabIndex = 0
        Me.MSH.Toolbar_Expand = False
        Me.MSH.Value = Nothing
        Me.MSH.Visible_Top_Tools = False
        Me.MSH.Z_Find_Text = ""
        Me.MSH.Z_Find_Text2 = ""
        Me.MSH.Z_Find_Visible = False
        '
        'CMS_MSH
        '
        Me.CMS_MSH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TMI_Edit, Me.TMI_Delete})
        Me.CMS_MSH.Name = "ContextMenuStrip1"
        Me.CMS_MSH.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CMS_MSH.Size = New System.Drawing.Size(144, 48)
        '
        'TMI_Edit
        '
        Me.TMI_Edit.Name = "TMI_Edit"
        Me.TMI_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.TMI_Edit.Size = New System.Drawing.Size(143, 22)
        Me.TMI_Edit.Text = "اصلاح"
        '
        'TMI_Delete
        '
        Me.TMI_Delete.Name = "TMI_Delete"
        Me.TMI_Delete.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.TMI_Delete.Size = New System.Drawing.Size(143, 22)
        Me.TMI_Delete.Text = "حذف"
        '
        'Form_Import_Product
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 645)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_Import_Product"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.CMS_MSH.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents GroupBox3 As ERP.Tools.GroupBox
    Friend WithEvents MSH As UC_Grid
    Friend WithEvents CMS_MSH As ContextMenuStrip
    Friend WithEvents TMI_Edit As ToolStripMenuItem
    Friend WithEvents TMI_Delete As ToolStripMenuItem
    Friend WithEvents CMD_Import_Excel_C As Button
    Friend WithEvents Label1 As ERP.Tools.Label
    Friend WithEvents ShortDescription As ERP.Tools.UC_TextBox
End Class
