<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_S_Splash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_S_Splash))
        Me.Version = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.PnlUser = New System.Windows.Forms.Panel()
        Me.TextBoxUserName = New ERP.Tools.UC_TextBox()
        Me.TextBoxPass = New ERP.Tools.UC_TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblPRG = New System.Windows.Forms.Label()
        Me.PnlUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'Version
        '
        Me.Version.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Version.BackColor = System.Drawing.Color.Transparent
        Me.Version.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Version.ForeColor = System.Drawing.Color.White
        Me.Version.Location = New System.Drawing.Point(302, 319)
        Me.Version.Name = "Version"
        Me.Version.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Version.Size = New System.Drawing.Size(121, 20)
        Me.Version.TabIndex = 14
        Me.Version.Text = "Version 1.0.01"
        Me.Version.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
        '
        'Timer2
        '
        Me.Timer2.Interval = 500
        '
        'Timer3
        '
        Me.Timer3.Interval = 10
        '
        'PnlUser
        '
        Me.PnlUser.BackColor = System.Drawing.Color.LightGray
        Me.PnlUser.Controls.Add(Me.TextBoxUserName)
        Me.PnlUser.Controls.Add(Me.TextBoxPass)
        Me.PnlUser.Controls.Add(Me.cmdCancel)
        Me.PnlUser.Controls.Add(Me.cmdOK)
        Me.PnlUser.Location = New System.Drawing.Point(21, 205)
        Me.PnlUser.Name = "PnlUser"
        Me.PnlUser.Size = New System.Drawing.Size(279, 138)
        Me.PnlUser.TabIndex = 0
        Me.PnlUser.Visible = False
        '
        'TextBoxUserName
        '
        Me.TextBoxUserName.BackColor = System.Drawing.Color.Empty
        Me.TextBoxUserName.Caption = "نام کاربر:"
        Me.TextBoxUserName.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBoxUserName.Label_Size = 80
        Me.TextBoxUserName.Location = New System.Drawing.Point(13, 8)
        Me.TextBoxUserName.Max_Len = 50
        Me.TextBoxUserName.Name = "TextBoxUserName"
        Me.TextBoxUserName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBoxUserName.Size = New System.Drawing.Size(263, 36)
        Me.TextBoxUserName.TabIndex = 0
        Me.TextBoxUserName.Text_Size = 183
        Me.TextBoxUserName.Value = ""
        '
        'TextBoxPass
        '
        Me.TextBoxPass.BackColor = System.Drawing.Color.Empty
        Me.TextBoxPass.Caption = "رمز عبور:"
        Me.TextBoxPass.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.TextBoxPass.Label_Size = 79
        Me.TextBoxPass.Location = New System.Drawing.Point(12, 50)
        Me.TextBoxPass.Max_Len = 50
        Me.TextBoxPass.Name = "TextBoxPass"
        Me.TextBoxPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPass.Size = New System.Drawing.Size(263, 36)
        Me.TextBoxPass.TabIndex = 1
        Me.TextBoxPass.Text_Size = 184
        Me.TextBoxPass.Value = ""
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Location = New System.Drawing.Point(12, 94)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(94, 32)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "&انصراف"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Location = New System.Drawing.Point(173, 94)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(94, 32)
        Me.cmdOK.TabIndex = 2
        Me.cmdOK.Text = "&تائيد"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 255)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(570, 29)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 15
        '
        'lblPRG
        '
        Me.lblPRG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPRG.BackColor = System.Drawing.Color.Transparent
        Me.lblPRG.Font = New System.Drawing.Font("B Titr", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.lblPRG.ForeColor = System.Drawing.Color.White
        Me.lblPRG.Location = New System.Drawing.Point(13, 288)
        Me.lblPRG.Name = "lblPRG"
        Me.lblPRG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPRG.Size = New System.Drawing.Size(566, 24)
        Me.lblPRG.TabIndex = 16
        Me.lblPRG.Text = "در حال اجرای نرم افزار"
        Me.lblPRG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_S_Splash
        '
        Me.BackgroundImage = My.Resources.Resources.Splash
        Me.ClientSize = New System.Drawing.Size(594, 363)
        Me.ControlBox = False
        Me.Controls.Add(Me.Version)
        Me.Controls.Add(Me.PnlUser)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblPRG)
        Me.Font = New System.Drawing.Font("B Traffic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_S_Splash"
        Me.Opacity = 0R
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "گروه آلفا"
        Me.PnlUser.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As Windows.Forms.ProgressBar
    Friend WithEvents lblPRG As Windows.Forms.Label
    Friend WithEvents cmdOK As Windows.Forms.Button
    Friend WithEvents cmdCancel As Windows.Forms.Button
    Friend WithEvents PnlUser As Windows.Forms.Panel
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents Timer3 As Windows.Forms.Timer
    Friend WithEvents Timer2 As Windows.Forms.Timer
    Friend WithEvents Timer1 As Windows.Forms.Timer
    Friend WithEvents Version As Windows.Forms.Label
    Friend WithEvents TextBoxPass As ERP.Tools.UC_TextBox
    Friend WithEvents TextBoxUserName As ERP.Tools.UC_TextBox
End Class
