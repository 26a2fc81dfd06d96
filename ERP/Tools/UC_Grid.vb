Namespace Tools

    ''' <summary>
    ''' The grid and the read-only switches of its columns. UC_Grid adds set_ReadOnly beside them:
    ''' VB lets no caller reach a property's setter by that name, and one class cannot hold both.
    ''' </summary>
    Public Class UC_Grid_Base
        Inherits System.Windows.Forms.UserControl

        Private _ReadOnlyAll As Boolean = True

        Public ReadOnly Property Grid As New Janus.Windows.GridEX.GridEX

        ''' <summary>The columns of the grid, or Nothing before any data.</summary>
        Public ReadOnly Property Columns As Janus.Windows.GridEX.GridEXColumnCollection
            Get
                Return If(Grid.RootTable Is Nothing, Nothing, Grid.RootTable.Columns)
            End Get
        End Property

        ''' <summary>The column given by its index, key or caption; Nothing when there is none.</summary>
        Protected Function Find_Column(col As Object) As Janus.Windows.GridEX.GridEXColumn
            If Columns Is Nothing OrElse col Is Nothing Then Return Nothing
            If TypeOf col Is String Then
                Dim c As Janus.Windows.GridEX.GridEXColumn = Columns(CStr(col))
                If c IsNot Nothing Then Return c
                For Each c In Columns
                    If c.Caption = CStr(col) Then Return c
                Next
                If Not IsNumeric(col) Then Return Nothing
            End If
            Dim i As Integer = CInt(col)
            Return If(i >= 0 AndAlso i < Columns.Count, Columns(i), Nothing)
        End Function

        ''' <summary>Every column read-only (the default); kept for the columns of each new load.</summary>
        Public Property ReadOnlyAll As Boolean
            Get
                Return _ReadOnlyAll
            End Get
            Set(value As Boolean)
                _ReadOnlyAll = value
                If Columns Is Nothing Then Exit Property
                For Each c As Janus.Windows.GridEX.GridEXColumn In Columns
                    c.EditType = If(value, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.EditType.TextBox)
                Next
            End Set
        End Property

        Public Property [ReadOnly](col As Object) As Boolean
            Get
                Dim c As Janus.Windows.GridEX.GridEXColumn = Find_Column(col)
                Return c Is Nothing OrElse c.EditType = Janus.Windows.GridEX.EditType.NoEdit
            End Get
            Set(value As Boolean)
                Dim c As Janus.Windows.GridEX.GridEXColumn = Find_Column(col)
                If c IsNot Nothing Then c.EditType = If(value, Janus.Windows.GridEX.EditType.NoEdit, Janus.Windows.GridEX.EditType.TextBox)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The grid of the list, report and edit forms ("MSH"): a caption, a tool bar (find text and
    ''' the field to find in, sort order, how many rows, a row navigator) and the grid. Asking for a
    ''' find, another sort order or another row count raises Z_SMA, on which the form loads its
    ''' data again through Z_L_Data; Z_ASC_String, Top_Count_String and Z_Find_Text tell it how.
    ''' </summary>
    Public Class UC_Grid
        Inherits UC_Grid_Base

        Private ReadOnly Lbl_Caption As New System.Windows.Forms.Label
        Private ReadOnly Top_Tools As New FlowLayoutPanel
        Private ReadOnly Lbl_Find As New System.Windows.Forms.Label
        Private ReadOnly Lbl_Top As New System.Windows.Forms.Label
        Private ReadOnly Lbl_Position As New ToolStripLabel
        Private WithEvents Cmd_Find As New System.Windows.Forms.Button
        Private WithEvents Cmd_Sort As New System.Windows.Forms.Button
        Public WithEvents txt_Find As New TextBox
        Public WithEvents CMB_Find As New ComboBox
        Public WithEvents TOPCOUNT As New ComboBox
        ''' <summary>The row navigator (first, previous, position, next, last).</summary>
        Public WithEvents BGNT As New ToolStrip
        Private Sort_Desc As Boolean = True
        Private Resize_Mode As Integer = -1
        Private _Caption_Visible, _Visible_Top_Tools, _Z_Find_Visible As Boolean

        ''' <summary>The form should load the grid's data again (find, sort or row count changed).</summary>
        Public Event Z_SMA()
        Public Event CellValueChanged(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs)

        Public Property Z_Find_Text2 As String
        Public Property Toolbar_Expand As Boolean

        Public Sub New()
            Grid.Dock = DockStyle.Fill
            Lbl_Caption.Dock = DockStyle.Top
            Lbl_Caption.Height = 26
            Lbl_Caption.TextAlign = ContentAlignment.MiddleCenter
            Top_Tools.Dock = DockStyle.Top
            Top_Tools.Height = 34
            Top_Tools.WrapContents = False
            Lbl_Find.Text = "جستجو:"
            Lbl_Top.Text = "تعداد:"
            For Each L As System.Windows.Forms.Label In {Lbl_Find, Lbl_Top}
                L.AutoSize = True
                L.Margin = New Padding(3, 8, 3, 0)
            Next
            txt_Find.Width = 180
            CMB_Find.Width = 150
            CMB_Find.DropDownStyle = ComboBoxStyle.DropDownList
            Cmd_Find.Text = "جستجو"
            Cmd_Sort.Text = "نزولی"
            For Each B As System.Windows.Forms.Button In {Cmd_Find, Cmd_Sort}
                B.Height = 28
                B.AutoSize = True
            Next
            TOPCOUNT.Width = 70
            TOPCOUNT.DropDownStyle = ComboBoxStyle.DropDownList
            TOPCOUNT.Items.AddRange(New Object() {"25", "50", "100", "500", "1000", "همه"})
            BGNT.Dock = DockStyle.None
            BGNT.GripStyle = ToolStripGripStyle.Hidden
            BGNT.AutoSize = True
            BGNT.Items.Add("<<", Nothing, Sub() Grid.Row = 0)
            BGNT.Items.Add("<", Nothing, Sub() Grid.Row = Math.Max(Grid.Row - 1, 0))
            BGNT.Items.Add(Lbl_Position)
            BGNT.Items.Add(">", Nothing, Sub() Grid.Row = Grid.Row + 1)
            BGNT.Items.Add(">>", Nothing, Sub() Grid.Row = Grid.RowCount - 1)
            Top_Tools.Controls.AddRange(New Control() {Lbl_Find, txt_Find, CMB_Find, Cmd_Find, Cmd_Sort, Lbl_Top, TOPCOUNT, BGNT})
            Controls.Add(Grid)
            Controls.Add(Top_Tools)
            Controls.Add(Lbl_Caption)
            Caption_Visible = False
            Visible_Top_Tools = True
            Z_Find_Visible = True
            AddHandler Grid.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Grid.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Grid.CellValueChanged, Sub(s, e) RaiseEvent CellValueChanged(Me, e)
            AddHandler Grid.SelectionChanged, Sub(s, e) Show_Position()
        End Sub

        ''' <summary>Same as ReadOnly(col) = value.</summary>
        Public Shadows Sub set_ReadOnly(col As Object, value As Boolean)
            [ReadOnly](col) = value
        End Sub

#Region "Designer properties"

        Public Property Caption As String
            Get
                Return Lbl_Caption.Text
            End Get
            Set(value As String)
                Lbl_Caption.Text = value
            End Set
        End Property

        Public Property Caption_Color As Color
            Get
                Return Lbl_Caption.ForeColor
            End Get
            Set(value As Color)
                Lbl_Caption.ForeColor = value
            End Set
        End Property

        Public Property Caption_Visible As Boolean
            Get
                Return _Caption_Visible
            End Get
            Set(value As Boolean)
                _Caption_Visible = value
                Lbl_Caption.Visible = value
            End Set
        End Property

        ''' <summary>Shows the tool bar above the grid.</summary>
        Public Property Visible_Top_Tools As Boolean
            Get
                Return _Visible_Top_Tools
            End Get
            Set(value As Boolean)
                _Visible_Top_Tools = value
                Top_Tools.Visible = value
            End Set
        End Property

        ''' <summary>Shows the find box, its field and its button.</summary>
        Public Property Z_Find_Visible As Boolean
            Get
                Return _Z_Find_Visible
            End Get
            Set(value As Boolean)
                _Z_Find_Visible = value
                For Each C As Control In New Control() {Lbl_Find, txt_Find, CMB_Find, Cmd_Find}
                    C.Visible = value
                Next
            End Set
        End Property

        Public Property Z_Find_Text As String
            Get
                Return txt_Find.Text
            End Get
            Set(value As String)
                txt_Find.Text = value
            End Set
        End Property

        <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
        Public Property DataSource As Object
            Get
                Return Grid.DataSource
            End Get
            Set(value As Object)
                Grid.DataSource = value
                Show_Position()
            End Set
        End Property

        ''' <summary>The position of the current row among the rows shown, or -1.</summary>
        Public Property CurrentRowIndex As Integer
            Get
                Return Grid.Row
            End Get
            Set(value As Integer)
                Grid.Row = value
            End Set
        End Property

        ''' <summary>The first column of the current row; setting it moves to the row that holds it.</summary>
        Public Property Value As Object
            Get
                Return CurrentValue(0)
            End Get
            Set(value As Object)
                If value Is Nothing OrElse Columns Is Nothing OrElse Columns.Count = 0 Then Exit Property
                For Each r As Janus.Windows.GridEX.GridEXRow In Grid.GetDataRows()
                    If Object.Equals(CStr(r.Cells(0).Value), CStr(value)) Then Grid.MoveTo(r) : Exit For
                Next
            End Set
        End Property

#End Region

#Region "Rows and values"

        Public ReadOnly Property RowCount As Integer
            Get
                Return Grid.RowCount
            End Get
        End Property

        ''' <summary>Every row, those of a tree's inner levels too, in the order of the data.</summary>
        Public ReadOnly Property Rows As Janus.Windows.GridEX.GridEXRow()
            Get
                Return Grid.GetDataRows()
            End Get
        End Property

        ''' <summary>A cell of the current row, the column given by index, key or caption; Nothing without one.</summary>
        Public ReadOnly Property CurrentValue(col As Object) As Object
            Get
                Dim c As Janus.Windows.GridEX.GridEXColumn = Find_Column(col)
                If Grid.CurrentRow Is Nothing OrElse c Is Nothing Then Return Nothing
                Return Grid.CurrentRow.Cells(c).Value
            End Get
        End Property

        Public ReadOnly Property CurrentDataRow As DataRow
            Get
                Return If(Grid.CurrentRow Is Nothing, Nothing, Grid.CurrentRow.DataRow)
            End Get
        End Property

        ''' <summary>" ASC" or " DESC", the sort order picked on the tool bar (DESC at first).</summary>
        Public ReadOnly Property Z_ASC_String As String
            Get
                Return If(Sort_Desc, " DESC", " ASC")
            End Get
        End Property

        ''' <summary>" TOP n " for the row count picked on the tool bar; empty for all rows.</summary>
        Public ReadOnly Property Top_Count_String As String
            Get
                If TOPCOUNT.SelectedIndex < 0 OrElse Not IsNumeric(TOPCOUNT.SelectedItem) Then Return ""
                Return " TOP " & CStr(TOPCOUNT.SelectedItem) & " "
            End Get
        End Property

#End Region

#Region "Loading and formatting"

        ''' <summary>
        ''' Shows DT. With Retrieve the columns are made anew from it (otherwise the grid keeps
        ''' those it has). The three lists of column indexes ("3,4,25") get totals: counts, amounts
        ''' and sums, each in its own colour.
        ''' </summary>
        Public Sub Z_L_Data(DT As DataTable, Optional Retrieve As Boolean = True, Optional Cols_Count As String = "",
                            Optional Cols_Amount As String = "", Optional Cols_Sum As String = "")
            If Retrieve AndAlso Columns IsNot Nothing Then Columns.Clear()
            Grid.DataSource = DT
            ReadOnlyAll = ReadOnlyAll
            Format_Columns(Cols_Count, "#,##0", Color.DarkBlue)
            Format_Columns(Cols_Amount, "#,##0.##", Color.DarkRed)
            Format_Columns(Cols_Sum, "#,##0.##", Color.DarkGreen)
            Apply_Resize()
            Show_Position()
        End Sub

        Private Sub Format_Columns(List As String, Format As String, Fore_Color As Color)
            If String.IsNullOrEmpty(List) Then Exit Sub
            For Each S As String In List.Split(","c)
                Dim c As Janus.Windows.GridEX.GridEXColumn = If(IsNumeric(S), Find_Column(CInt(S)), Nothing)
                If c Is Nothing Then Continue For
                c.FormatString = Format
                c.AggregateFunction = Janus.Windows.GridEX.AggregateFunction.Sum
                c.CellStyle.ForeColor = Fore_Color
            Next
        End Sub

        ''' <summary>Shows fractional numbers with thousands separators.</summary>
        Public Sub Z_Format_Auto()
            Dim DT As DataTable = TryCast(Grid.DataSource, DataTable)
            If DT Is Nothing OrElse Columns Is Nothing Then Exit Sub
            For Each c As Janus.Windows.GridEX.GridEXColumn In Columns
                If Not DT.Columns.Contains(c.DataMember) OrElse Not String.IsNullOrEmpty(c.FormatString) Then Continue For
                Dim T As Type = DT.Columns(c.DataMember).DataType
                If T Is GetType(Double) OrElse T Is GetType(Decimal) OrElse T Is GetType(Single) Then c.FormatString = "#,##0.##"
            Next
        End Sub

        ''' <summary>1: the columns share the grid's width; 0 and 2: each fits its contents. Kept for later loads.</summary>
        Public Sub Z_Resize_Auto(Mode As Integer)
            Resize_Mode = Mode
            Apply_Resize()
        End Sub

        Private Sub Apply_Resize()
            If Resize_Mode < 0 Then Exit Sub
            Grid.ColumnAutoResize = Resize_Mode = 1
            If Resize_Mode <> 1 Then Grid.AutoSizeColumns()
        End Sub

        ''' <summary>
        ''' Paints the Style_Col cell of each row whose Col value compares with Value1 as Operator
        ''' says. An empty colour leaves the cell's own.
        ''' </summary>
        Public Sub Z_Row_Style(Col As Object, [Operator] As Janus.Windows.GridEX.ConditionOperator, Value1 As Object, Value2 As Object,
                               Style_Col As Object, Fore_Color As Color, Optional Back_Color As Color = Nothing)
            Dim c As Janus.Windows.GridEX.GridEXColumn = Find_Column(Col)
            If c Is Nothing Then Exit Sub
            Dim FC As New Janus.Windows.GridEX.GridEXFormatCondition(c, [Operator], Value1, Value2)
            FC.TargetColumn = Find_Column(Style_Col)
            FC.FormatStyle.ForeColor = Fore_Color
            FC.FormatStyle.BackColor = Back_Color
            Grid.RootTable.FormatConditions.Add(FC)
        End Sub

        ''' <summary>
        ''' Shows a number column with thousands separators, in Fore_Color and in the font named
        ''' Font_Name (or "B " and the name) where one is installed, with its total under the grid.
        ''' </summary>
        Public Sub Format_Number(Col As Object, Font_Name As String, Aggregate As Janus.Windows.GridEX.AggregateFunction, Fore_Color As Color)
            Dim c As Janus.Windows.GridEX.GridEXColumn = Find_Column(Col)
            If c Is Nothing Then Exit Sub
            c.FormatString = "#,##0.##"
            c.AggregateFunction = Aggregate
            c.CellStyle.ForeColor = Fore_Color
            For Each F As FontFamily In FontFamily.Families
                If F.Name = Font_Name OrElse F.Name = "B " & Font_Name Then c.CellStyle.Font = New Font(F, Font.Size, FontStyle.Bold)
            Next
        End Sub

#End Region

#Region "Checked rows"

        ''' <summary>The column whose check box marks rows: the selector, else the first check box column.</summary>
        Private Function Check_Column() As Janus.Windows.GridEX.GridEXColumn
            If Columns Is Nothing Then Return Nothing
            For Each c As Janus.Windows.GridEX.GridEXColumn In Columns
                If c.ActAsSelector Then Return c
            Next
            For Each c As Janus.Windows.GridEX.GridEXColumn In Columns
                If c.ColumnType = Janus.Windows.GridEX.ColumnType.CheckBox Then Return c
            Next
            Return Nothing
        End Function

        Private Function Checked_Rows(Check As Janus.Windows.GridEX.GridEXColumn) As List(Of Janus.Windows.GridEX.GridEXRow)
            Dim L As New List(Of Janus.Windows.GridEX.GridEXRow)
            For Each r As Janus.Windows.GridEX.GridEXRow In Grid.GetDataRows()
                Dim V As Object = r.Cells(Check).Value
                If V IsNot Nothing AndAlso CBool(V) Then L.Add(r)
            Next
            Return L
        End Function

        ''' <summary>Checks the rows whose code (the first column beside the check column) is in Codes.</summary>
        Public Sub SetCheckInGrid(Codes As List(Of Long))
            Dim Check As Janus.Windows.GridEX.GridEXColumn = Check_Column()
            If Check Is Nothing OrElse Codes Is Nothing Then Exit Sub
            Dim Code As Janus.Windows.GridEX.GridEXColumn = Nothing
            For Each c As Janus.Windows.GridEX.GridEXColumn In Columns
                If c IsNot Check Then Code = c : Exit For
            Next
            If Code Is Nothing Then Exit Sub
            For Each r As Janus.Windows.GridEX.GridEXRow In Grid.GetDataRows()
                If Codes.Contains(CLng(Val(r.Cells(Code).Value))) Then r.Cells(Check).Value = True
            Next
        End Sub

        ''' <summary>The Col values of the checked rows as numbers; Nothing when no row is checked.</summary>
        Public Function GetCheckedInGrid(Col As Object) As List(Of Long)
            Dim Check As Janus.Windows.GridEX.GridEXColumn = Check_Column(), c As Janus.Windows.GridEX.GridEXColumn = Find_Column(Col)
            If Check Is Nothing OrElse c Is Nothing Then Return Nothing
            Dim L As List(Of Long) = Checked_Rows(Check).ConvertAll(Function(r) CLng(Val(r.Cells(c).Value)))
            Return If(L.Count = 0, Nothing, L)
        End Function

        ''' <summary>The Col values of the checked rows as text; Nothing when no row is checked.</summary>
        Public Function GetCheckedInGrid_Str(Col As Object) As List(Of String)
            Dim Check As Janus.Windows.GridEX.GridEXColumn = Check_Column(), c As Janus.Windows.GridEX.GridEXColumn = Find_Column(Col)
            If Check Is Nothing OrElse c Is Nothing Then Return Nothing
            Dim L As List(Of String) = Checked_Rows(Check).ConvertAll(Function(r) CStr(r.Cells(c).Value))
            Return If(L.Count = 0, Nothing, L)
        End Function

#End Region

#Region "Tool bar"

        Private Sub Show_Position()
            Lbl_Position.Text = (Grid.Row + 1) & " / " & Grid.RowCount
        End Sub

        Private Sub txt_Find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_Find.KeyDown
            If e.KeyCode <> Keys.Enter Then Exit Sub
            e.SuppressKeyPress = True
            RaiseEvent Z_SMA()
        End Sub

        Private Sub Cmd_Find_Click(sender As Object, e As EventArgs) Handles Cmd_Find.Click
            RaiseEvent Z_SMA()
        End Sub

        Private Sub Cmd_Sort_Click(sender As Object, e As EventArgs) Handles Cmd_Sort.Click
            Sort_Desc = Not Sort_Desc
            Cmd_Sort.Text = If(Sort_Desc, "نزولی", "صعودی")
            RaiseEvent Z_SMA()
        End Sub

        Private Sub TOPCOUNT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TOPCOUNT.SelectedIndexChanged
            RaiseEvent Z_SMA()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            Grid.ContextMenuStrip = ContextMenuStrip
            MyBase.OnContextMenuStripChanged(e)
        End Sub

#End Region

    End Class

End Namespace
