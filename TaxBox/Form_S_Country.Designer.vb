<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_Country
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
        Me.NumericIsoCode = New ERP.Tools.UC_TextBox()
        Me.ThreeLetterIsoCode = New ERP.Tools.UC_TextBox()
        Me.Name_EN = New ERP.Tools.UC_TextBox()
        Me.TwoLetterIsoCode = New ERP.Tools.UC_TextBox()
        Me.Name_S_Country = New ERP.Tools.UC_TextBox()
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
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.TabPage1.Text = "مشخصات کشور"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.NumericIsoCode)
        Me.GroupBox2.Controls.Add(Me.ThreeLetterIsoCode)
        Me.GroupBox2.Controls.Add(Me.Name_EN)
        Me.GroupBox2.Controls.Add(Me.TwoLetterIsoCode)
        Me.GroupBox2.Controls.Add(Me.Name_S_Country)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(814, 277)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'NumericIsoCode
        '
        Me.NumericIsoCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericIsoCode.BackColor = System.Drawing.Color.Empty
        Me.NumericIsoCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericIsoCode.Caption = "کد استاندارد کشور"
        Me.NumericIsoCode.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.NumericIsoCode.Label_Size = 150
        Me.NumericIsoCode.Location = New System.Drawing.Point(477, 231)
        Me.NumericIsoCode.Max_Len = 5
        Me.NumericIsoCode.Name = "NumericIsoCode"
        Me.NumericIsoCode.Noe_Text = CType(2, ERP.Public.EMVC.V_Object.DataType)
        Me.NumericIsoCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.NumericIsoCode.Size = New System.Drawing.Size(331, 36)
        Me.NumericIsoCode.TabIndex = 4
        Me.NumericIsoCode.Text_Auto_Size = CType(1, ERP.Tools.UC_Object.Noe_Size)
        Me.NumericIsoCode.Text_Size = 181
        Me.NumericIsoCode.Value = "0"
        '
        'ThreeLetterIsoCode
        '
        Me.ThreeLetterIsoCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ThreeLetterIsoCode.BackColor = System.Drawing.Color.Empty
        Me.ThreeLetterIsoCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ThreeLetterIsoCode.Caption = "اختصار سه حرفی:"
        Me.ThreeLetterIsoCode.IS_EN = True
        Me.ThreeLetterIsoCode.Label_Size = 150
        Me.ThreeLetterIsoCode.Location = New System.Drawing.Point(477, 179)
        Me.ThreeLetterIsoCode.Max_Len = 3
        Me.ThreeLetterIsoCode.Name = "ThreeLetterIsoCode"
        Me.ThreeLetterIsoCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.ThreeLetterIsoCode.Size = New System.Drawing.Size(331, 36)
        Me.ThreeLetterIsoCode.TabIndex = 3
        Me.ThreeLetterIsoCode.Text_Auto_Size = CType(1, ERP.Tools.UC_Object.Noe_Size)
        Me.ThreeLetterIsoCode.Text_Size = 181
        Me.ThreeLetterIsoCode.Value = ""
        '
        'Name_EN
        '
        Me.Name_EN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_EN.BackColor = System.Drawing.Color.Empty
        Me.Name_EN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_EN.Caption = "نام انگلیسی:"
        Me.Name_EN.IS_EN = True
        Me.Name_EN.Label_Size = 150
        Me.Name_EN.Location = New System.Drawing.Point(7, 78)
        Me.Name_EN.Max_Len = 100
        Me.Name_EN.Name = "Name_EN"
        Me.Name_EN.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_EN.Size = New System.Drawing.Size(801, 36)
        Me.Name_EN.TabIndex = 1
        Me.Name_EN.Text_Auto_Size = CType(1, ERP.Tools.UC_Object.Noe_Size)
        Me.Name_EN.Text_Size = 651
        Me.Name_EN.Value = ""
        '
        'TwoLetterIsoCode
        '
        Me.TwoLetterIsoCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TwoLetterIsoCode.BackColor = System.Drawing.Color.Empty
        Me.TwoLetterIsoCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TwoLetterIsoCode.Caption = "اختصار دو حرفی:"
        Me.TwoLetterIsoCode.IS_EN = True
        Me.TwoLetterIsoCode.Label_Size = 150
        Me.TwoLetterIsoCode.Location = New System.Drawing.Point(477, 129)
        Me.TwoLetterIsoCode.Max_Len = 2
        Me.TwoLetterIsoCode.Name = "TwoLetterIsoCode"
        Me.TwoLetterIsoCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TwoLetterIsoCode.Size = New System.Drawing.Size(331, 36)
        Me.TwoLetterIsoCode.TabIndex = 2
        Me.TwoLetterIsoCode.Text_Auto_Size = CType(1, ERP.Tools.UC_Object.Noe_Size)
        Me.TwoLetterIsoCode.Text_Size = 181
        Me.TwoLetterIsoCode.Value = ""
        '
        'Name_S_Country
        '
        Me.Name_S_Country.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Name_S_Country.BackColor = System.Drawing.Color.Empty
        Me.Name_S_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_S_Country.Caption = "نام کشور:"
        Me.Name_S_Country.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_S_Country.IS_Validate = True
        Me.Name_S_Country.Label_Size = 150
        Me.Name_S_Country.Location = New System.Drawing.Point(6, 26)
        Me.Name_S_Country.Max_Len = 100
        Me.Name_S_Country.Name = "Name_S_Country"
        Me.Name_S_Country.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_S_Country.Size = New System.Drawing.Size(802, 36)
        Me.Name_S_Country.TabIndex = 0
        Me.Name_S_Country.Text_Auto_Size = CType(1, ERP.Tools.UC_Object.Noe_Size)
        Me.Name_S_Country.Text_Size = 652
        Me.Name_S_Country.Validate_Visible = True
        Me.Name_S_Country.Value = ""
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
        'Form_S_Country
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 410)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form_S_Country"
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
    Friend WithEvents Name_S_Country As ERP.Tools.UC_TextBox
    Friend WithEvents TwoLetterIsoCode As ERP.Tools.UC_TextBox
    Friend WithEvents Name_EN As ERP.Tools.UC_TextBox
    Friend WithEvents NumericIsoCode As ERP.Tools.UC_TextBox
    Friend WithEvents ThreeLetterIsoCode As ERP.Tools.UC_TextBox
End Class
