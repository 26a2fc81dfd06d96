<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_MeasurementUnits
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
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Percentage = New ERP.Tools.UC_TextBox()
        Me.Name_P_TaxCategory = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
        Me.OldCode = New ERP.Tools.UC_TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 280)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 274)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 232)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "واحد اندازه گیری"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.OldCode)
        Me.GroupBox2.Controls.Add(Me.Percentage)
        Me.GroupBox2.Controls.Add(Me.Name_P_TaxCategory)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 218)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Percentage
        '
        Me.Percentage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Percentage.BackColor = System.Drawing.Color.Empty
        Me.Percentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Percentage.Caption = "کد استاندارد دارایی:"
        Me.Percentage.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Percentage.Label_Size = 148
        Me.Percentage.Location = New System.Drawing.Point(6, 78)
        Me.Percentage.Max_Len = 5
        Me.Percentage.Name = "Percentage"
        Me.Percentage.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Int
        Me.Percentage.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Percentage.Size = New System.Drawing.Size(801, 36)
        Me.Percentage.TabIndex = 1
        Me.Percentage.Text_Size = 653
        Me.Percentage.Validate_Visible = True
        Me.Percentage.Value = "0"
        '
        'Name_P_TaxCategory
        '
        Me.Name_P_TaxCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_P_TaxCategory.BackColor = System.Drawing.Color.Empty
        Me.Name_P_TaxCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_P_TaxCategory.Caption = "عنوان واحد اندازه گیری:"
        Me.Name_P_TaxCategory.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_P_TaxCategory.IS_Validate = True
        Me.Name_P_TaxCategory.Label_Size = 170
        Me.Name_P_TaxCategory.Location = New System.Drawing.Point(6, 26)
        Me.Name_P_TaxCategory.Max_Len = 100
        Me.Name_P_TaxCategory.Name = "Name_P_TaxCategory"
        Me.Name_P_TaxCategory.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_P_TaxCategory.Size = New System.Drawing.Size(801, 36)
        Me.Name_P_TaxCategory.TabIndex = 0
        Me.Name_P_TaxCategory.Text_Size = 631
        Me.Name_P_TaxCategory.Validate_Visible = True
        Me.Name_P_TaxCategory.Value = ""
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Checked = True
        Me.Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Status.Location = New System.Drawing.Point(323, 24)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(60, 33)
        Me.Status.TabIndex = 2
        Me.Status.Text = "فعال"
        Me.Status.UseVisualStyleBackColor = True
        Me.Status.Value = 1
        '
        'OldCode
        '
        Me.OldCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OldCode.BackColor = System.Drawing.Color.Empty
        Me.OldCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OldCode.Caption = "کد قدیم:"
        Me.OldCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.OldCode.Label_Size = 81
        Me.OldCode.Location = New System.Drawing.Point(6, 136)
        Me.OldCode.Max_Len = 10
        Me.OldCode.Name = "OldCode"
        Me.OldCode.Noe_Text = ERP.Public.EMVC.V_Object.DataType.VARCAHR
        Me.OldCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.OldCode.Size = New System.Drawing.Size(801, 36)
        Me.OldCode.TabIndex = 2
        Me.OldCode.Text_Size = 720
        Me.OldCode.Validate_Visible = True
        Me.OldCode.Value = "0"
        '
        'Form_P_MeasurementUnits
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 351)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_P_MeasurementUnits"
        Me.Text = "تعریف واحدهای اندازه گیری"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Name_P_TaxCategory As ERP.Tools.UC_TextBox
    Friend WithEvents Percentage As ERP.Tools.UC_TextBox
    Friend WithEvents OldCode As ERP.Tools.UC_TextBox
End Class
