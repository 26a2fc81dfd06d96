<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_P_Category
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
        TabControl1 = New TabControl()
        TabPage1 = New TabPage()
        Name_P_Category = New ERP.Tools.UC_TextBox()
        Description = New ERP.Tools.UC_TextBox()
        Status = New Checkbox()
        Code_Category_Parent = New UC_Tree()
        GroupBox1.SuspendLayout()
        TabControl1.SuspendLayout()
        TabPage1.SuspendLayout()
        SuspendLayout()
        ' 
        ' CmdSave
        ' 
        CmdSave.Location = New Point(689, 24)
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(Status)
        GroupBox1.Location = New Point(3, 270)
        GroupBox1.Size = New Size(833, 68)
        GroupBox1.Controls.SetChildIndex(CmdSave2, 0)
        GroupBox1.Controls.SetChildIndex(CmdExit, 0)
        GroupBox1.Controls.SetChildIndex(CmdSave, 0)
        GroupBox1.Controls.SetChildIndex(Status, 0)
        ' 
        ' TabControl1
        ' 
        TabControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TabControl1.Controls.Add(TabPage1)
        TabControl1.Location = New Point(3, 12)
        TabControl1.Name = "TabControl1"
        TabControl1.RightToLeft = RightToLeft.Yes
        TabControl1.RightToLeftLayout = True
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(833, 264)
        TabControl1.TabIndex = 0
        ' 
        ' TabPage1
        ' 
        TabPage1.BackColor = SystemColors.InactiveCaption
        TabPage1.Controls.Add(Name_P_Category)
        TabPage1.Controls.Add(Code_Category_Parent)
        TabPage1.Controls.Add(Description)
        TabPage1.Location = New Point(4, 38)
        TabPage1.Name = "TabPage1"
        TabPage1.Padding = New Padding(3)
        TabPage1.Size = New Size(825, 222)
        TabPage1.TabIndex = 0
        TabPage1.Text = "اطلاعات عمومی دسته"
        ' 
        ' Name_P_Category
        ' 
        Name_P_Category.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Name_P_Category.BackColor = Color.Empty
        Name_P_Category.BorderStyle = BorderStyle.FixedSingle
        Name_P_Category.Caption = "نام دسته:"
        Name_P_Category.Font = New Font("B Traffic", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(178))
        Name_P_Category.IS_Validate = True
        Name_P_Category.Label_Size = 90
        Name_P_Category.Location = New Point(9, 19)
        Name_P_Category.Max_Len = 50
        Name_P_Category.Name = "Name_P_Category"
        Name_P_Category.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Name_P_Category.Size = New Size(804, 36)
        Name_P_Category.TabIndex = 0
        Name_P_Category.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.TextBox_Auto_Size
        Name_P_Category.Text_Size = 714
        Name_P_Category.Validate_Visible = True
        Name_P_Category.Value = ""
        ' 
        ' Description
        ' 
        Description.BackColor = Color.Empty
        Description.BorderStyle = BorderStyle.FixedSingle
        Description.Caption = "توضیحات:"
        Description.Font = New Font("B Traffic", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(178))
        Description.Label_Size = 90
        Description.Location = New Point(9, 133)
        Description.Max_Len = 150
        Description.Name = "Description"
        Description.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Description.Size = New Size(804, 68)
        Description.TabIndex = 3
        Description.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.TextBox_Auto_Size
        Description.Text_Size = 714
        Description.Value = ""
        ' 
        ' Status
        ' 
        Status.AutoSize = True
        Status.Checked = True
        Status.CheckState = CheckState.Checked
        Status.Location = New Point(323, 24)
        Status.Name = "Status"
        Status.Size = New Size(60, 33)
        Status.TabIndex = 2
        Status.Text = "فعال"
        Status.UseVisualStyleBackColor = True
        Status.Value = 1
        ' 
        ' Code_Category_Parent
        ' 
        Code_Category_Parent.BorderStyle = BorderStyle.FixedSingle
        Code_Category_Parent.Caption = "دسته پدر:"
        Code_Category_Parent.Font = New Font("B Traffic", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(178))
        Code_Category_Parent.IS_Validate = True
        Code_Category_Parent.Label_Size = 90
        Code_Category_Parent.Location = New Point(9, 70)
        Code_Category_Parent.Name = "Code_Category_Parent"
        Code_Category_Parent.Size = New Size(804, 36)
        Code_Category_Parent.TabIndex = 6
        Code_Category_Parent.Table_Type = TaxBox.Z_Models.MVC_Classes.Table_Type.P_Category
        Code_Category_Parent.Text_Auto_Size = ERP.Tools.UC_Object.Noe_Size.TextBox_Auto_Size
        Code_Category_Parent.Text_Size = 680
        Code_Category_Parent.Value = 0R
        ' 
        ' Form_P_Category
        ' 
        AutoScaleDimensions = New SizeF(12F, 29F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(839, 341)
        Controls.Add(TabControl1)
        Name = "Form_P_Category"
        Text = "تعریف دسته بندی محصولات"
        Controls.SetChildIndex(GroupBox1, 0)
        Controls.SetChildIndex(TabControl1, 0)
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        TabControl1.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Description As ERP.Tools.UC_TextBox
    Friend WithEvents Status As Checkbox
    Friend WithEvents Name_P_Category As ERP.Tools.UC_TextBox
    Friend WithEvents Code_Category_Parent As UC_Tree
End Class
