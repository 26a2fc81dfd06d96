<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_TaxCategory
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
        Me.Code_Country = New TaxBox.UC_SH()
        Me.Percentage = New ERP.Tools.UC_TextBox()
        Me.Name_P_TaxCategory = New ERP.Tools.UC_TextBox()
        Me.Status = New TaxBox.Checkbox()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 210)
        Me.GroupBox1.Size = New System.Drawing.Size(833, 68)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave2, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdExit, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.CmdSave, 0)
        Me.GroupBox1.Controls.SetChildIndex(Me.Status, 0)
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(833, 204)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 162)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "جدول مالیاتی"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_Country)
        Me.GroupBox2.Controls.Add(Me.Percentage)
        Me.GroupBox2.Controls.Add(Me.Name_P_TaxCategory)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 148)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Code_Country
        '
        Me.Code_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_Country.Caption = "کشور:"
        Me.Code_Country.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_Country.IS_Validate = True
        Me.Code_Country.Label_Size = 128
        Me.Code_Country.Location = New System.Drawing.Point(228, 89)
        Me.Code_Country.Name = "Code_Country"
        Me.Code_Country.Size = New System.Drawing.Size(579, 36)
        Me.Code_Country.TabIndex = 2
        Me.Code_Country.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_Country
        Me.Code_Country.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.NUll
        Me.Code_Country.Text_Size = 417
        Me.Code_Country.Value = 0.0R
        '
        'Percentage
        '
        Me.Percentage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Percentage.BackColor = System.Drawing.Color.Empty
        Me.Percentage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Percentage.Caption = "درصد مالیات:"
        Me.Percentage.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Percentage.Label_Size = 110
        Me.Percentage.Location = New System.Drawing.Point(6, 26)
        Me.Percentage.Max_Len = 5
        Me.Percentage.Name = "Percentage"
        Me.Percentage.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Type_Double
        Me.Percentage.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Percentage.Size = New System.Drawing.Size(200, 36)
        Me.Percentage.TabIndex = 1
        Me.Percentage.Text_Size = 90
        Me.Percentage.Value = "0"
        '
        'Name_P_TaxCategory
        '
        Me.Name_P_TaxCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_P_TaxCategory.BackColor = System.Drawing.Color.Empty
        Me.Name_P_TaxCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_P_TaxCategory.Caption = "نام جدول مالیاتی:"
        Me.Name_P_TaxCategory.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_P_TaxCategory.IS_Validate = True
        Me.Name_P_TaxCategory.Label_Size = 128
        Me.Name_P_TaxCategory.Location = New System.Drawing.Point(229, 26)
        Me.Name_P_TaxCategory.Max_Len = 100
        Me.Name_P_TaxCategory.Name = "Name_P_TaxCategory"
        Me.Name_P_TaxCategory.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_P_TaxCategory.Size = New System.Drawing.Size(578, 36)
        Me.Name_P_TaxCategory.TabIndex = 0
        Me.Name_P_TaxCategory.Text_Size = 450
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
        'Form_P_TaxCategory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 281)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_P_TaxCategory"
        Me.Text = "تعریف جدول مالیاتی"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Name_P_TaxCategory As ERP.Tools.UC_TextBox
    Friend WithEvents Percentage As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Country As UC_SH
End Class
