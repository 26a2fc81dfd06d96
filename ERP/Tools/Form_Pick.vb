Namespace Tools

    ''' <summary>
    ''' The small list that drops under a picker: one line is chosen with Enter or a double click,
    ''' or, with Multi, several are ticked and confirmed with the button.
    ''' </summary>
    Friend Class Form_Pick
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Lst is a CheckedListBox only when Multi is set, and a plain ListBox otherwise, so Ticked
        ''' can be read only from a Multi form.
        ''' </summary>
        Private ReadOnly Lst As ListBox
        Private ReadOnly Multi As Boolean

        ''' <summary>
        ''' Checked holds indices into Lines to tick at the start, and each must lie within Lines;
        ''' it is ignored when Multi is off.
        ''' </summary>
        Public Sub New(ByVal Under As Control, ByVal Lines As IList(Of String), ByVal Multi As Boolean, Optional ByVal Checked As ICollection(Of Integer) = Nothing)
            Me.Multi = Multi
            FormBorderStyle = FormBorderStyle.SizableToolWindow
            ShowInTaskbar = False
            ControlBox = False
            RightToLeft = RightToLeft.Yes
            StartPosition = FormStartPosition.Manual
            Font = Under.Font
            If Multi Then
                Lst = New CheckedListBox With {.CheckOnClick = True}
                Dim Ok As New System.Windows.Forms.Button With {.Text = "تایید", .Dock = DockStyle.Bottom, .Height = 30}
                AddHandler Ok.Click, Sub() Close_With(DialogResult.OK)
                Controls.Add(Lst)
                Controls.Add(Ok)
            Else
                Lst = New ListBox
                Controls.Add(Lst)
            End If
            Lst.Dock = DockStyle.Fill
            Lst.IntegralHeight = False
            For Each S In Lines
                Lst.Items.Add(S)
            Next
            If Multi AndAlso Checked IsNot Nothing Then
                For Each I In Checked
                    CType(Lst, CheckedListBox).SetItemChecked(I, True)
                Next
            End If
            If Lst.Items.Count > 0 Then Lst.SelectedIndex = 0
            ' In Multi mode a double click closes nothing, since clicks tick lines; only Enter or
            ' the button confirms.
            AddHandler Lst.DoubleClick, Sub() If Not Multi Then Close_With(DialogResult.OK)
            AddHandler Lst.KeyDown, AddressOf Lst_KeyDown
            Dim P As Point = Under.PointToScreen(New Point(0, Under.Height))
            ' The list opens just below Under, at least 200 wide. Its height is 40 plus one
            ' ItemHeight per line, plus 30 for the button when Multi, capped at 300: for example,
            ' 5 lines of 20 with Multi give 40+100+30 = 170.
            Bounds = New Rectangle(P.X, P.Y, Math.Max(Under.Width, 200), Math.Min(300, 40 + Lines.Count * Lst.ItemHeight + If(Multi, 30, 0)))
        End Sub

        ''' <summary>The chosen line, -1 when none.</summary>
        Public ReadOnly Property Picked As Integer
            Get
                Return Lst.SelectedIndex
            End Get
        End Property

        ''' <summary>The ticked lines.</summary>
        Public ReadOnly Property Ticked As List(Of Integer)
            Get
                Dim R As New List(Of Integer)
                For Each I As Integer In CType(Lst, CheckedListBox).CheckedIndices
                    R.Add(I)
                Next
                Return R
            End Get
        End Property

        Private Sub Lst_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Escape Then Close_With(DialogResult.Cancel)
            ' Enter confirms in both modes: the selected line when single, or the ticks when
            ' Multi.
            If e.KeyCode = Keys.Enter Then Close_With(DialogResult.OK)
        End Sub

        Private Sub Close_With(ByVal R As DialogResult)
            ' DialogResult is set before Close, so the caller of ShowDialog reads the outcome.
            DialogResult = R
            Close()
        End Sub

    End Class

End Namespace
