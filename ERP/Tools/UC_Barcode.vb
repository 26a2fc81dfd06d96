Namespace Tools

    ''' <summary>
    ''' A product picker for a barcode reader: a barcode box, a name box and a list button. A
    ''' scanned (or typed) barcode ending in Enter is looked up through Z_Get_Barcode; when it is
    ''' found Value becomes the product code and Z_Full_Scan is raised, else Z_Not_Fount. A typed
    ''' name finds its barcode (Z_Get_Data_By_Name) or a match (Z_Get_List_Name); the button asks
    ''' Z_Click for a code. Setting Value shows that product's barcode and name.
    ''' </summary>
    Public Class UC_Barcode
        Inherits UC_Object

        Private WithEvents txtBarcode As New TextBox
        Private WithEvents txtName As New TextBox
        Private WithEvents cmdList As New System.Windows.Forms.Button
        ''' <summary>
        ''' "" means no product is chosen. The Value setter turns Nothing into "".
        ''' </summary>
        Private _Value As String = ""
        ''' <summary>
        ''' Busy is True while Z_Get_Barcode runs. If a handler sets Value meanwhile, the code is
        ''' only stored, so no second lookup starts inside the first.
        ''' </summary>
        Private Busy As Boolean

        Public Property MVC_Classes As ERP.Public.EMVC

        Public Event Z_Click(Sender As Object, ByRef xCode As String)
        ''' <summary>
        ''' The Value setter raises this with IS_Code True, and Scan raises it with False, passing
        ''' the typed barcode in Serial. The handler fills the ByRef values, and Code_Product left
        ''' at 0 means not found.
        ''' </summary>
        Public Event Z_Get_Barcode(sender As Object, IS_Code As Boolean, ByRef Serial As String, ByRef Name_Data As String, ByRef Last_Price As Double, ByRef Code_Product As Double)
        Public Event Z_Get_Data_Set(sender As Object, ByRef Data_Table As DataTable)
        Public Event Z_Get_Max_Code(sender As Object, ByRef Code_Max As Double)
        Public Event Z_Get_Data_By_Name(sender As Object, ByRef Code_Data As String, ByRef Name_Data As String)
        Public Event Z_Get_List_Name(sender As Object, ByRef Data_Table As DataTable, Name_Data As String, ByRef IS_OK As Boolean)
        Public Event Z_Full_Scan(sender As Object)
        Public Event Z_Not_Fount(sender As Object, ByRef Barcode As String)
        Public Event Z_Keylost(Sender As Object, e As KeyPressEventArgs)

        Public Sub New()
            txtBarcode.BorderStyle = BorderStyle.FixedSingle
            txtBarcode.RightToLeft = RightToLeft.No
            txtName.BorderStyle = BorderStyle.FixedSingle
            cmdList.Text = "..."
            cmdList.RightToLeft = RightToLeft.No
            cmdList.Padding = Padding.Empty
            cmdList.TabStop = False
            Controls.AddRange(New Control() {txtName, txtBarcode, cmdList})
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return txtBarcode
            End Get
        End Property

        Public Property Barcode As String
            Get
                Return txtBarcode.Text
            End Get
            Set(value As String)
                txtBarcode.Text = value
            End Set
        End Property

        ''' <summary>The product code, "" for none.</summary>
        Public Property Value As String
            Get
                Return _Value
            End Get
            Set(value As String)
                _Value = If(value, "")
                ' During a lookup the new code is only stored; the boxes are filled by whoever
                ' started that lookup.
                If Busy Then Exit Property
                ' Val gives 0 for "", for "0" and for non-numeric text. Each of these clears both
                ' boxes.
                If Val(_Value) = 0 Then
                    txtBarcode.Text = ""
                    txtName.Text = ""
                    Exit Property
                End If
                Dim Serial As String = Nothing, Name As String = Nothing, Price As Double, Code As Double
                ' Finally resets Busy even when a handler throws, so later lookups are not
                ' blocked.
                Busy = True
                Try
                    RaiseEvent Z_Get_Barcode(Me, True, Serial, Name, Price, Code)
                Finally
                    Busy = False
                End Try
                ' A Serial or Name the handler left as Nothing shows as an empty box.
                txtBarcode.Text = If(Serial, "")
                txtName.Text = If(Name, "")
            End Set
        End Property

        Public Sub Clear()
            Value = ""
        End Sub

        Protected Overrides Function Is_Filled() As Boolean
            ' Val treats "0" and non-numeric text as no product.
            Return Val(_Value) <> 0
        End Function

        ''' <summary>Looks a barcode up; True when it names a product, which becomes the Value.</summary>
        Private Function Scan(ByVal Barcode As String) As Boolean
            ' Serial starts as the typed barcode, and the handler may replace it with the stored
            ' serial.
            Dim Serial As String = Barcode, Name As String = Nothing, Price As Double, Code As Double
            Busy = True
            Try
                RaiseEvent Z_Get_Barcode(Me, False, Serial, Name, Price, Code)
            Finally
                Busy = False
            End Try
            ' When nothing is found, the typed barcode stays in its box so the user can correct
            ' it, while the code and name are cleared.
            If Code = 0 Then
                _Value = ""
                txtName.Text = ""
                Return False
            End If
            ' A product code of 1234.0 is stored as "1234".
            _Value = Code.ToString()
            ' If the handler set Serial to Nothing, the barcode as typed is kept.
            txtBarcode.Text = If(Serial, Barcode)
            txtName.Text = If(Name, "")
            Return True
        End Function

        Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
            If e.KeyChar <> ChrW(13) Then Exit Sub
            ' Marking Enter as handled stops it reaching the text box.
            e.Handled = True
            Dim Barcode As String = Trim(txtBarcode.Text)
            ' A blank Enter clears the product through the Value setter.
            If Barcode = "" Then
                Value = ""
            ElseIf Scan(Barcode) Then
                RaiseEvent Z_Full_Scan(Me)
            Else
                RaiseEvent Z_Not_Fount(Me, Barcode)
            End If
            ' Z_Keylost is raised after every Enter, whether or not the barcode was found. This
            ' box does not move focus on.
            RaiseEvent Z_Keylost(Me, e)
        End Sub

        Private Sub txtName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtName.KeyPress
            If e.KeyChar <> ChrW(13) Then Exit Sub
            e.Handled = True
            Dim Name As String = Trim(txtName.Text)
            Dim Barcode As String = Nothing
            ' Only a non-empty name asks the form for its barcode.
            If Name <> "" Then RaiseEvent Z_Get_Data_By_Name(Me, Barcode, Name)
            ' In VB, Barcode = Nothing is True for both Nothing and "". The name search runs
            ' whenever no barcode came back or the scan failed. An empty name gives "" and clears
            ' the product.
            If Barcode = Nothing OrElse Not Scan(Barcode) Then Value = Pick_By_Name(Name)
            RaiseEvent Z_Keylost(Me, e)
            ' Focus moves on after the name is resolved and Z_Keylost has been raised.
            Next_Control()
        End Sub

        Private Function Pick_By_Name(ByVal Name As String) As String
            If Name = "" Then Return ""
            Dim DT As DataTable = Nothing
            Dim OK As Boolean = False
            RaiseEvent Z_Get_List_Name(Me, DT, Name, OK)
            ' The handler must set IS_OK and return rows. Otherwise nothing is picked.
            If Not OK OrElse DT Is Nothing OrElse DT.Rows.Count = 0 Then Return ""
            ' A single match is taken without asking. Column 0 holds the product code.
            If DT.Rows.Count = 1 Then Return DT.Rows(0)(0).ToString()
            Dim Lines As New List(Of String)
            For Each R As DataRow In DT.Rows
                ' The list shows column 1 when there is one, else the code itself.
                Lines.Add(If(DT.Columns.Count > 1, R(1).ToString(), R(0).ToString()))
            Next
            Using F As New Form_Pick(txtName, Lines, False)
                ' Lines follows the order of DT's rows, so the picked index selects the matching
                ' row.
                If F.ShowDialog(FindForm()) <> DialogResult.OK OrElse F.Picked < 0 Then Return ""
                Return DT.Rows(F.Picked)(0).ToString()
            End Using
        End Function

        Private Sub cmdList_Click(sender As Object, e As EventArgs) Handles cmdList.Click
            ' The handler receives the current code and may replace it with another.
            Dim xCode As String = _Value
            RaiseEvent Z_Click(Me, xCode)
            ' Only a positive code that differs from the current one triggers a lookup. Returning
            ' 0 or the same code changes nothing.
            If Val(xCode) > 0 AndAlso xCode <> _Value Then Value = xCode
            ' The handler may have closed the form, so focus is set only if the control is still
            ' alive and focusable.
            If Not IsDisposed AndAlso txtBarcode.CanFocus Then txtBarcode.Focus()
        End Sub

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            ' The button is 34 wide, or the whole area if the area is narrower.
            Dim Btn As Integer = Math.Min(34, Area.Width)
            Dim Rest As Integer = Area.Width - Btn
            ' The barcode box gets what remains after Text_Size and the button, else 30% of the
            ' rest. At width 300 and Text_Size 150 it gets 116, leaving 150 for the name. At width
            ' 150 it gets 34.
            Dim Code As Integer = If(Area.Width - Text_Size > Btn, Area.Width - Text_Size - Btn, Rest * 3 \ 10)
            ' The width is clamped so the barcode box is never negative and never wider than the
            ' space beside the button.
            Code = Math.Min(Math.Max(Code, 0), Rest)
            Place_Button(cmdList, Btn, Area)
            Place_Line(txtBarcode, Btn, Code, Area)
            Place_Line(txtName, Btn + Code, Rest - Code, Area)
        End Sub

    End Class

End Namespace
