<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form_S_City
    Inherits Form_Save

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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Code_Country = New TaxBox.UC_SH()
        Me.ThreeLetterIsoCode = New ERP.Tools.UC_TextBox()
        Me.Name_EN = New ERP.Tools.UC_TextBox()
        Me.Name_S_City = New ERP.Tools.UC_TextBox()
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
        Me.GroupBox1.Location = New System.Drawing.Point(3, 339)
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
        Me.TabControl1.Size = New System.Drawing.Size(833, 333)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 38)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(825, 291)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "مشخصات شهر"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Code_Country)
        Me.GroupBox2.Controls.Add(Me.ThreeLetterIsoCode)
        Me.GroupBox2.Controls.Add(Me.Name_EN)
        Me.GroupBox2.Controls.Add(Me.Name_S_City)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 277)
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
        Me.Code_Country.Location = New System.Drawing.Point(207, 189)
        Me.Code_Country.Name = "Code_Country"
        Me.Code_Country.Size = New System.Drawing.Size(601, 36)
        Me.Code_Country.TabIndex = 3
        Me.Code_Country.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.S_Country
        Me.Code_Country.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Bottom
        Me.Code_Country.Text_Size = 417
        Me.Code_Country.Value = 0.0R
        '
        'ThreeLetterIsoCode
        '
        Me.ThreeLetterIsoCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThreeLetterIsoCode.BackColor = System.Drawing.Color.Empty
        Me.ThreeLetterIsoCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThreeLetterIsoCode.Caption = "اختصار سه حرفی:"
        Me.ThreeLetterIsoCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.ThreeLetterIsoCode.IS_EN = True
        Me.ThreeLetterIsoCode.Label_Size = 150
        Me.ThreeLetterIsoCode.Location = New System.Drawing.Point(477, 133)
        Me.ThreeLetterIsoCode.Max_Len = 3
        Me.ThreeLetterIsoCode.Name = "ThreeLetterIsoCode"
        Me.ThreeLetterIsoCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ThreeLetterIsoCode.Size = New System.Drawing.Size(331, 36)
        Me.ThreeLetterIsoCode.TabIndex = 2
        Me.ThreeLetterIsoCode.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Bottom
        Me.ThreeLetterIsoCode.Text_Size = 181
        Me.ThreeLetterIsoCode.Value = ""
        '
        'Name_EN
        '
        Me.Name_EN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_EN.BackColor = System.Drawing.Color.Empty
        Me.Name_EN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_EN.Caption = "نام انگلیسی:"
        Me.Name_EN.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_EN.IS_EN = True
        Me.Name_EN.Label_Size = 150
        Me.Name_EN.Location = New System.Drawing.Point(7, 78)
        Me.Name_EN.Max_Len = 100
        Me.Name_EN.Name = "Name_EN"
        Me.Name_EN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_EN.Size = New System.Drawing.Size(801, 36)
        Me.Name_EN.TabIndex = 1
        Me.Name_EN.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Bottom
        Me.Name_EN.Text_Size = 651
        Me.Name_EN.Value = ""
        '
        'Name_S_City
        '
        Me.Name_S_City.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_S_City.BackColor = System.Drawing.Color.Empty
        Me.Name_S_City.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_S_City.Caption = "نام شهر:"
        Me.Name_S_City.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_S_City.IS_Validate = True
        Me.Name_S_City.Label_Size = 150
        Me.Name_S_City.Location = New System.Drawing.Point(6, 26)
        Me.Name_S_City.Max_Len = 100
        Me.Name_S_City.Name = "Name_S_City"
        Me.Name_S_City.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_S_City.Size = New System.Drawing.Size(802, 36)
        Me.Name_S_City.TabIndex = 0
        Me.Name_S_City.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Bottom
        Me.Name_S_City.Text_Size = 652
        Me.Name_S_City.Validate_Visible = True
        Me.Name_S_City.Value = ""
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
        'Form_S_City
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 410)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_City"
        Me.Text = "تعریف دسته بندی محصولات"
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
    Friend WithEvents Name_S_City As ERP.Tools.UC_TextBox
    Friend WithEvents Name_EN As ERP.Tools.UC_TextBox
    Friend WithEvents ThreeLetterIsoCode As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Country As UC_SH
End Class
