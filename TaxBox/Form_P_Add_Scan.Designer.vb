<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_Add_Scan
    Inherits Form_Save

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
        Me.Price = New ERP.Tools.UC_TextBox()
        Me.GroupBox2 = New ERP.Tools.GroupBox()
        Me.Price_Pish = New ERP.Tools.UC_TextBox()
        Me.Cmd_Add = New Button()
        Me.Code_P_Category = New TaxBox.UC_SH()
        Me.Gtin = New ERP.Tools.UC_TextBox()
        Me.Name_Product = New ERP.Tools.UC_TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdSave
        '
        Me.CmdSave.Location = New System.Drawing.Point(720, 24)
        '
        'CmdSave2
        '
        Me.CmdSave2.Location = New System.Drawing.Point(566, 24)
        Me.CmdSave2.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(3, 283)
        Me.GroupBox1.Size = New System.Drawing.Size(864, 68)
        Me.GroupBox1.TabIndex = 1
        '
        'Price
        '
        Me.Price.BackColor = System.Drawing.Color.Empty
        Me.Price.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price.Caption = "قیمت:"
        Me.Price.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price.IS_Validate = True
        Me.Price.Label_Size = 170
        Me.Price.Location = New System.Drawing.Point(438, 204)
        Me.Price.Max_Len = 15
        Me.Price.Name = "Price"
        Me.Price.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Rial
        Me.Price.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price.Size = New System.Drawing.Size(417, 36)
        Me.Price.TabIndex = 6
        Me.Price.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small
        Me.Price.Text_Size = 247
        Me.Price.Validate_Visible = True
        Me.Price.Value = "0"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Price_Pish)
        Me.GroupBox2.Controls.Add(Me.Cmd_Add)
        Me.GroupBox2.Controls.Add(Me.Code_P_Category)
        Me.GroupBox2.Controls.Add(Me.Price)
        Me.GroupBox2.Controls.Add(Me.Gtin)
        Me.GroupBox2.Controls.Add(Me.Name_Product)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(864, 265)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Price_Pish
        '
        Me.Price_Pish.BackColor = System.Drawing.Color.Empty
        Me.Price_Pish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Price_Pish.Caption = "قیمت پیشنهادی:"
        Me.Price_Pish.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Price_Pish.Label_Size = 136
        Me.Price_Pish.Location = New System.Drawing.Point(7, 204)
        Me.Price_Pish.Max_Len = 15
        Me.Price_Pish.Name = "Price_Pish"
        Me.Price_Pish.Noe_Text = ERP.Public.EMVC.V_Object.DataType.Rial
        Me.Price_Pish.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Price_Pish.Size = New System.Drawing.Size(383, 36)
        Me.Price_Pish.TabIndex = 12
        Me.Price_Pish.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small
        Me.Price_Pish.Text_Size = 247
        Me.Price_Pish.Value = "0"
        Me.Price_Pish.Z_ReadOnly = True
        '
        'Cmd_Add
        '
        Me.Cmd_Add.BackColor = System.Drawing.Color.SteelBlue
        Me.Cmd_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cmd_Add.Location = New System.Drawing.Point(396, 204)
        Me.Cmd_Add.Name = "Cmd_Add"
        Me.Cmd_Add.Size = New System.Drawing.Size(36, 36)
        Me.Cmd_Add.TabIndex = 9
        Me.Cmd_Add.Text = "+"
        Me.Cmd_Add.UseVisualStyleBackColor = False
        '
        'Code_P_Category
        '
        Me.Code_P_Category.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Code_P_Category.Caption = "دسته بندی اصلی:"
        Me.Code_P_Category.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Code_P_Category.IS_Validate = True
        Me.Code_P_Category.Label_Size = 170
        Me.Code_P_Category.Location = New System.Drawing.Point(438, 26)
        Me.Code_P_Category.Name = "Code_P_Category"
        Me.Code_P_Category.Size = New System.Drawing.Size(417, 36)
        Me.Code_P_Category.TabIndex = 0
        Me.Code_P_Category.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_Category
        Me.Code_P_Category.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small
        Me.Code_P_Category.Text_Size = 213
        Me.Code_P_Category.Value = 0.0R
        '
        'Gtin
        '
        Me.Gtin.BackColor = System.Drawing.Color.Empty
        Me.Gtin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Gtin.Caption = "شماره تجاری جهانی:"
        Me.Gtin.Enabled = False
        Me.Gtin.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Gtin.Label_Size = 170
        Me.Gtin.Location = New System.Drawing.Point(6, 26)
        Me.Gtin.Max_Len = 50
        Me.Gtin.Name = "Gtin"
        Me.Gtin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Gtin.Size = New System.Drawing.Size(417, 36)
        Me.Gtin.TabIndex = 1
        Me.Gtin.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small
        Me.Gtin.Text_Size = 247
        Me.Gtin.Validate_Visible = True
        Me.Gtin.Value = ""
        '
        'Name_Product
        '
        Me.Name_Product.BackColor = System.Drawing.Color.Empty
        Me.Name_Product.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Name_Product.Caption = "نام محصول:"
        Me.Name_Product.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Name_Product.IS_Validate = True
        Me.Name_Product.Label_Size = 170
        Me.Name_Product.Location = New System.Drawing.Point(438, 84)
        Me.Name_Product.Max_Len = 50
        Me.Name_Product.Name = "Name_Product"
        Me.Name_Product.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.Name_Product.Size = New System.Drawing.Size(417, 36)
        Me.Name_Product.TabIndex = 2
        Me.Name_Product.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.Small
        Me.Name_Product.Text_Size = 247
        Me.Name_Product.Validate_Visible = True
        Me.Name_Product.Value = ""
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Form_P_Add_Scan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 29.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(870, 354)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "Form_P_Add_Scan"
        Me.Text = "محصولات"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As ERP.Tools.GroupBox
    Friend WithEvents Name_Product As ERP.Tools.UC_TextBox
    Friend WithEvents Gtin As ERP.Tools.UC_TextBox
    Friend WithEvents Code_P_Category As TaxBox.UC_SH
    Friend WithEvents Price As ERP.Tools.UC_TextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Cmd_Add As Button
    Friend WithEvents Price_Pish As ERP.Tools.UC_TextBox
End Class
