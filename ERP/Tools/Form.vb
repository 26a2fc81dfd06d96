Namespace Tools

    ''' <summary>
    ''' The base of the program's list and report forms: a right-to-left form with a bar of buttons
    ''' (GroupBox1) along its bottom, holding CmdExit. A form is shown in a tab of the main window
    ''' (TopLevel False, then Show), by its caller with ShowDialog, or by its own constructor with
    ''' ShowDialog; CmdExit closes it either way. A dialog that saved (IS_Save) returns Yes.
    ''' Closing a form in a tab disposes it, on which the main window removes its tab (Tab_ID).
    ''' </summary>
    Public Class Form
        Inherits System.Windows.Forms.Form

        Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Public WithEvents CmdExit As System.Windows.Forms.Button
        Private _IS_GP_Bottom As Boolean = True

        ''' <summary>The main window's tab that hosts the form.</summary>
        Public Property Tab_ID As TabPage
        ''' <summary>Something was saved or accepted.</summary>
        Public Property IS_Save As Boolean

        Public Sub New()
            GroupBox1 = New System.Windows.Forms.GroupBox()
            CmdExit = New System.Windows.Forms.Button()
            SuspendLayout()
            RightToLeft = RightToLeft.Yes
            ' The forms' designers lay out (AutoScaleDimensions 12 x 29) for this font.
            Font = New Font("B Traffic", 12.0!, FontStyle.Bold)
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(800, 450)
            GroupBox1.Bounds = New Rectangle(3, 379, 794, 68)
            CmdExit.Bounds = New Rectangle(7, 23, 100, 36)
            CmdExit.Text = "خروج"
            GroupBox1.Controls.Add(CmdExit)
            Controls.Add(GroupBox1)
            ResumeLayout(False)
        End Sub

        ''' <summary>
        ''' The designers lay the forms out for B Traffic; where it is missing the form keeps that
        ''' layout in the font it has (taken as the design's), instead of shrinking it to that font.
        ''' </summary>
        Public Shadows Property AutoScaleDimensions As SizeF
            Get
                Return MyBase.AutoScaleDimensions
            End Get
            Set(value As SizeF)
                MyBase.AutoScaleDimensions = CurrentAutoScaleDimensions
            End Set
        End Property

        ''' <summary>False puts the button bar at the top of the form.</summary>
        Public Property IS_GP_Bottom As Boolean
            Get
                Return _IS_GP_Bottom
            End Get
            Set(value As Boolean)
                _IS_GP_Bottom = value
                GroupBox1.Top = If(value, ClientSize.Height - GroupBox1.Height - 3, 0)
            End Set
        End Property

        ''' <summary>
        ''' The bar keeps to its edge of the form from here on: anchored only now, once the derived
        ''' form's designer has placed everything.
        ''' </summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            GroupBox1.Anchor = If(_IS_GP_Bottom, AnchorStyles.Bottom, AnchorStyles.Top) Or AnchorStyles.Left Or AnchorStyles.Right
            MyBase.OnLoad(e)
        End Sub

        Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles CmdExit.Click
            If IsDisposed Then Exit Sub
            If Modal Then
                DialogResult = If(IS_Save, System.Windows.Forms.DialogResult.Yes, System.Windows.Forms.DialogResult.Cancel)
            Else
                Close()
            End If
        End Sub
    End Class

End Namespace
