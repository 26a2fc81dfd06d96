Namespace Tools

    ''' <summary>
    ''' The base of the program's edit forms. CmdSave raises Z_Save(True), CmdSave2 Z_Save(False);
    ''' the form checks its fields there and calls S_Data_Public, which raises Z_S_Data to save.
    ''' A save that closes leaves a dialog with Yes (and closes a form in a tab); one that does not
    ''' keeps the saved record (its new code in Code_Data) and raises Z_L_Data to show it again.
    ''' </summary>
    Public Class Form_Save
        Inherits Form

        Public WithEvents CmdSave As System.Windows.Forms.Button
        Public WithEvents CmdSave2 As System.Windows.Forms.Button

        ''' <summary>The code of the record shown; 0 for a new one.</summary>
        Public Property Code_Data As Double

        Public Event Z_Save(IS_Close As Boolean)
        Public Event Z_S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean)
        Public Event Z_L_Data()
        Public Event Z_Load()

        Public Sub New()
            CmdSave = New System.Windows.Forms.Button()
            CmdSave2 = New System.Windows.Forms.Button()
            CmdSave.Bounds = New Rectangle(649, 23, 138, 36)
            CmdSave.Text = "ذخیره"
            CmdSave2.Bounds = New Rectangle(505, 23, 138, 36)
            CmdSave2.Text = "ذخیره و ادامه"
            GroupBox1.Controls.Add(CmdSave)
            GroupBox1.Controls.Add(CmdSave2)
        End Sub

        Public Sub S_Data_Public(IS_Close As Boolean)
            Dim ID_IDENTITY As Double = 0, Result As Boolean = False
            RaiseEvent Z_S_Data(ID_IDENTITY, Result)
            If Not Result Then Exit Sub
            IS_Save = True
            If IS_Close Then
                If Modal Then DialogResult = System.Windows.Forms.DialogResult.Yes Else Close()
            Else
                If Code_Data = 0 AndAlso ID_IDENTITY > 0 Then Code_Data = ID_IDENTITY
                RaiseEvent Z_L_Data()
            End If
        End Sub

        Protected Overrides Sub OnLoad(e As EventArgs)
            CmdSave.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            CmdSave2.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            MyBase.OnLoad(e)
            RaiseEvent Z_Load()
        End Sub

        Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
            RaiseEvent Z_Save(True)
        End Sub

        Private Sub CmdSave2_Click(sender As Object, e As EventArgs) Handles CmdSave2.Click
            RaiseEvent Z_Save(False)
        End Sub
    End Class

End Namespace
