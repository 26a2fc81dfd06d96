Namespace Tools

    ''' <summary>
    ''' The single-record picker: a code box, a name box and a list button. The program answers its
    ''' questions through events (UC_Events): a typed or assigned code is shown with its name
    ''' (Z_Get_Data_Name); a typed name finds its code (Z_Get_Data_Code_By_Name, then the matches of
    ''' Z_Get_List_Name, one picked from a list when there are several); the button asks Z_Click for
    ''' a code. Value is the code, 0 for none; Z_Change tells every change of it.
    ''' </summary>
    Public Class UC_Lists
        Inherits UC_Object

        Private WithEvents txtCode As New TextBox
        Private WithEvents txtName As New TextBox
        Private WithEvents cmdList As New System.Windows.Forms.Button
        Private _Value As Double
        Private Name_Shown As String = ""
        Private Busy As Boolean

        Public Property MVC_Classes As ERP.Public.EMVC

        Public Event Z_Change(sender As Object)
        Public Event Z_Keylost(Sender As Object, e As KeyPressEventArgs)
        Public Event Z_Click(Sender As Object, ByRef xCode As Long)
        Public Event Z_Get_Data_Name(sender As Object, ByRef Name_Data As String)
        Public Event Z_Get_Data_Set(sender As Object, ByRef Data_Table As DataTable)
        Public Event Z_Get_Max_Code(sender As Object, ByRef Code_Max As Double)
        Public Event Z_Delete_Data_By_Code(sender As Object, Code_Data As Double, ByRef IS_OK As Boolean)
        Public Event Z_Get_List_Name(sender As Object, ByRef Data_Table As DataTable, Name_Data As String, ByRef IS_OK As Boolean)
        Public Event Z_Get_Data_Code_By_Name(sender As Object, ByRef Code_Data As Double, ByRef Name_Data As String)
        Public Event Z_Get_Data_Code_By_NG(sender As Object, NG_Data As String, ByRef Code_Data As Double, ByRef Code_Data_NG As Double)
        Public Event Z_Save_Data(sender As Object, Code_Data As Double, Name_Data As String, Code_GH As Double, ByRef IS_OK As Boolean)

        Public Sub New()
            txtCode.BorderStyle = BorderStyle.FixedSingle
            txtCode.RightToLeft = RightToLeft.No
            txtName.BorderStyle = BorderStyle.FixedSingle
            cmdList.Text = "..."
            cmdList.RightToLeft = RightToLeft.No
            cmdList.Padding = Padding.Empty
            cmdList.TabStop = False
            cmdList.UseVisualStyleBackColor = True
            Controls.AddRange(New Control() {txtName, txtCode, cmdList})
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return txtCode
            End Get
        End Property

        ''' <summary>The code of the picked record; setting it shows that record's name.</summary>
        Public Property Value As Double
            Get
                Return _Value
            End Get
            Set(value As Double)
                Dim Changed As Boolean = value <> _Value
                _Value = value
                txtCode.Text = If(value = 0, "", value.ToString())
                Show_Name()
                If Changed Then RaiseEvent Z_Change(Me)
            End Set
        End Property

        Public Sub Clear()
            Value = 0
        End Sub

        Protected Overrides Function Is_Filled() As Boolean
            Return _Value <> 0
        End Function

        ''' <summary>Asks the program for the name of the current code and shows it.</summary>
        Private Sub Show_Name()
            Dim Name As String = Nothing
            If _Value <> 0 Then RaiseEvent Z_Get_Data_Name(Me, Name)
            Name_Shown = If(Name, "")
            txtName.Text = Name_Shown
        End Sub

        ''' <summary>Once loaded (the subclass has set MVC_Classes by then), a code set earlier gets its name.</summary>
        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            If _Value <> 0 Then Show_Name()
        End Sub

        ''' <summary>A typed code: its record, or none when it has no name.</summary>
        Private Sub Code_Typed()
            Dim Code As Double = Val(txtCode.Text)
            If Code = _Value Then Exit Sub
            Value = Code
            If Code <> 0 AndAlso Name_Shown = "" Then Value = 0
        End Sub

        ''' <summary>A typed name: its code, else the one match or the match picked from a list.</summary>
        Private Sub Name_Typed()
            Dim Name As String = Trim(txtName.Text)
            If Busy OrElse Name = Name_Shown Then Exit Sub
            If Name = "" Then
                Value = 0
                Exit Sub
            End If
            Busy = True
            Try
                Dim Code As Double = 0
                RaiseEvent Z_Get_Data_Code_By_Name(Me, Code, Name)
                If Code = 0 Then Code = Pick_By_Name(Name)
                Value = Code
                If Code = 0 Then txtName.Text = ""
            Finally
                Busy = False
            End Try
        End Sub

        Private Function Pick_By_Name(ByVal Name As String) As Double
            Dim DT As DataTable = Nothing
            Dim OK As Boolean = False
            RaiseEvent Z_Get_List_Name(Me, DT, Name, OK)
            If Not OK OrElse DT Is Nothing OrElse DT.Rows.Count = 0 Then Return 0
            If DT.Rows.Count = 1 Then Return Val(DT.Rows(0)(0).ToString())
            Dim Lines As New List(Of String)
            For Each R As DataRow In DT.Rows
                Lines.Add(If(DT.Columns.Count > 1, R(1).ToString(), R(0).ToString()))
            Next
            Using F As New Form_Pick(txtName, Lines, False)
                If F.ShowDialog(FindForm()) <> DialogResult.OK OrElse F.Picked < 0 Then Return 0
                Return Val(DT.Rows(F.Picked)(0).ToString())
            End Using
        End Function

        ''' <summary>The list button: the handler returns the chosen code in xCode.</summary>
        Private Sub cmdList_Click(sender As Object, e As EventArgs) Handles cmdList.Click
            Dim xCode As Long = CLng(_Value)
            RaiseEvent Z_Click(Me, xCode)
            If xCode <> CLng(_Value) AndAlso xCode > 0 Then Value = xCode
            If Not IsDisposed AndAlso Enabled AndAlso txtCode.CanFocus Then txtCode.Focus()
        End Sub

        Private Sub txtCode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCode.KeyPress
            If e.KeyChar = ChrW(13) Then
                e.Handled = True
                Code_Typed()
                RaiseEvent Z_Keylost(Me, e)
                Next_Control()
            ElseIf Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        Private Sub txtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
            If e.KeyChar <> ChrW(13) Then Exit Sub
            e.Handled = True
            Name_Typed()
            RaiseEvent Z_Keylost(Me, e)
            Next_Control()
        End Sub

        Private Sub txtCode_Leave(sender As Object, e As EventArgs) Handles txtCode.Leave
            Code_Typed()
        End Sub

        Private Sub txtName_Leave(sender As Object, e As EventArgs) Handles txtName.Leave
            Name_Typed()
        End Sub

        Private Sub Keys_Down(sender As Object, e As KeyEventArgs) Handles txtCode.KeyDown, txtName.KeyDown
            If e.KeyCode = Keys.F4 OrElse (e.KeyCode = Keys.Down AndAlso e.Alt) Then cmdList.PerformClick()
        End Sub

        ''' <summary>Raised by frm_ERP_Tree, which works through the picker's events.</summary>
        Friend Function Get_Data_Set() As DataTable
            Dim DT As DataTable = Nothing
            RaiseEvent Z_Get_Data_Set(Me, DT)
            Return DT
        End Function

        Friend Function Delete_By_Code(ByVal Code As Double) As Boolean
            Dim OK As Boolean = False
            RaiseEvent Z_Delete_Data_By_Code(Me, Code, OK)
            Return OK
        End Function

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            Dim Btn As Integer = Math.Min(34, Area.Width)
            Dim Rest As Integer = Area.Width - Btn
            Dim Code As Integer = Math.Min(Math.Max(Rest * 3 \ 10, 40), Math.Min(90, Rest))
            Place_Button(cmdList, Btn, Area)
            Place_Line(txtName, Btn, Rest - Code, Area)
            Place_Line(txtCode, Btn + Rest - Code, Code, Area)
        End Sub

    End Class

End Namespace
