' STAND-IN: replacement for the commercial Janus GridEX grid, which cannot be had here. It shows a
' bound DataTable in a WinForms DataGridView and has only the members that TaxBox and ERP.Tools
' call: the columns of RootTable (retrieved from the table), the current row, check boxes (data
' columns and a selector column), format conditions that colour cells, column totals, and a
' self-referencing table shown as an indented tree whose rows expand and collapse ("[+]"/"[-]" in
' the first text column: double-click it, or press + or -).
' Edits in the grid reach the DataTable; changes made to the DataTable show in the grid. While
' CellValueChanged runs, the DataRow still holds the old value; UpdateData (or the end of the
' event) writes the new one.
Imports System.ComponentModel
Imports System.Globalization

Public Class GridEX
    Inherits UserControl

    Private WithEvents View As New Viewer
    Private ReadOnly Totals As New Label
    Private WithEvents Table As DataTable
    Private _DataSource As Object
    Private _RootTable As GridEXTable
    Private ReadOnly Roots As New List(Of GridEXRow)
    Private ReadOnly AllRows As New List(Of GridEXRow)
    Private ReadOnly ByData As New Dictionary(Of DataRow, GridEXRow)
    ' Syncing: the grid itself is writing cells or data, so their change events are not echoed.
    Private Syncing, Loading, Raising As Boolean
    Private Pending As DataGridViewCell

    ''' <summary>
    ''' GroupByBoxVisible, HideColumnsWhenGrouped and Hierarchical are only stored, and nothing here
    ''' reads them. This stub never shows a group-by box and never groups rows, whereas Janus GridEX
    ''' shows a group-by box when GroupByBoxVisible is true and groups rows by the columns dragged
    ''' into it.
    ''' </summary>
    Public Property GroupByBoxVisible As Boolean
    Public Property HideColumnsWhenGrouped As InheritableBoolean
    Public Property Hierarchical As Boolean

    ''' <summary>A cell was edited; the DataRow still holds the old value.</summary>
    Public Event CellValueChanged(sender As Object, e As ColumnActionEventArgs)
    ''' <summary>The current row changed.</summary>
    Public Event SelectionChanged As EventHandler

    Public Sub New()
        View.Dock = DockStyle.Fill
        View.AllowUserToAddRows = False
        View.AllowUserToDeleteRows = False
        View.AllowUserToResizeRows = False
        View.RowHeadersVisible = False
        View.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        View.MultiSelect = False
        View.BackgroundColor = SystemColors.Window
        Totals.Dock = DockStyle.Bottom
        Totals.Height = 24
        Totals.TextAlign = ContentAlignment.MiddleCenter
        Totals.Visible = False
        Controls.Add(View)
        Controls.Add(Totals)
    End Sub

    ''' <summary>The DataTable shown. A grid with no columns yet retrieves them from it.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property DataSource As Object
        Get
            Return _DataSource
        End Get
        Set(value As Object)
            _DataSource = value
            Table = TryCast(value, DataTable)
            If _RootTable Is Nothing OrElse _RootTable.Columns.Count = 0 Then RetrieveStructure() Else Rebuild()
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property RootTable As GridEXTable
        Get
            Return _RootTable
        End Get
    End Property

    ''' <summary>Makes RootTable anew, one column per column of the DataTable (Boolean ones as check boxes).</summary>
    Public Sub RetrieveStructure(Optional retrieveHierarchies As Boolean = False)
        ' The retrieveHierarchies argument is ignored, so only the columns of the one bound
        ' DataTable are made. Janus GridEX, given True, also builds child tables from the
        ' relations of the bound data.
        Loading = True
        _RootTable = New GridEXTable(Me)
        If Table IsNot Nothing Then
            For Each dc As DataColumn In Table.Columns
                Dim c As GridEXColumn = _RootTable.Columns.Add(dc.ColumnName)
                c.Caption = dc.Caption
                If dc.DataType Is GetType(Boolean) Then c.ColumnType = ColumnType.CheckBox
            Next
        End If
        Loading = False
        Rebuild()
    End Sub

    ''' <summary>Writes a pending edit of the current cell to the DataTable.</summary>
    Public Sub UpdateData()
        If Not Raising AndAlso View.IsCurrentCellInEditMode Then View.EndEdit()
        WritePending()
    End Sub

    Public ReadOnly Property CurrentRow As GridEXRow
        Get
            Return If(View.CurrentRow Is Nothing, Nothing, TryCast(View.CurrentRow.Tag, GridEXRow))
        End Get
    End Property

    ''' <summary>The position of the current row among the rows shown, or -1.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Row As Integer
        Get
            Return If(View.CurrentRow Is Nothing, -1, View.CurrentRow.Index)
        End Get
        Set(value As Integer)
            If value >= 0 AndAlso value < View.Rows.Count Then MoveTo(TryCast(View.Rows(value).Tag, GridEXRow))
        End Set
    End Property

    ''' <summary>The number of rows shown (the children of collapsed rows are not).</summary>
    Public ReadOnly Property RowCount As Integer
        Get
            Return View.Rows.Count
        End Get
    End Property

    Public Sub MoveTo(row As GridEXRow)
        If row Is Nothing OrElse row.ViewRow Is Nothing OrElse row.ViewRow.DataGridView Is Nothing Then Exit Sub
        For Each cell As DataGridViewCell In row.ViewRow.Cells
            If cell.Visible Then View.CurrentCell = cell : Exit For
        Next
    End Sub

    ''' <summary>The top-level rows, in the order shown.</summary>
    Public Function GetRows() As GridEXRow()
        Return Roots.OrderBy(Function(r) If(r.ViewRow Is Nothing, Integer.MaxValue, r.ViewRow.Index)).ToArray()
    End Function

    ''' <summary>Every row of the data, children included, in the order of the table.</summary>
    Public Function GetDataRows() As GridEXRow()
        Return AllRows.ToArray()
    End Function

    ''' <summary>Columns share the grid's width.</summary>
    Public Property ColumnAutoResize As Boolean
        Get
            Return View.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        End Get
        Set(value As Boolean)
            View.AutoSizeColumnsMode = If(value, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
        End Set
    End Property

    ''' <summary>Sizes every column to its header and contents.</summary>
    Public Sub AutoSizeColumns()
        View.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    Public Shadows Function Focus() As Boolean
        Return View.Focus()
    End Function

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        View.Focus()
    End Sub

    Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
        View.ContextMenuStrip = ContextMenuStrip
        MyBase.OnContextMenuStripChanged(e)
    End Sub

    ''' <summary>The context strip's shortcut keys click its items (Mono hands them on only once the strip has shown).</summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Dim Item = ContextMenuStrip?.Items.OfType(Of ToolStripMenuItem)().FirstOrDefault(Function(I) I.Enabled AndAlso I.ShortcutKeys = keyData)
        If Item Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
        Item.PerformClick()
        Return True
    End Function

#Region "Building the rows"

    Private ReadOnly Property IsTree As Boolean
        Get
            If _RootTable Is Nothing OrElse Table Is Nothing Then Return False
            Dim s As SelfReferencingSettings = _RootTable.SelfReferencingSettings
            Return _RootTable.HierarchicalMode = HierarchicalMode.SelfReferencing AndAlso
                Not String.IsNullOrEmpty(s.ParentDataMember) AndAlso Table.Columns.Contains(s.ParentDataMember) AndAlso
                Not String.IsNullOrEmpty(s.ChildDataMember) AndAlso Table.Columns.Contains(s.ChildDataMember)
        End Get
    End Property

    ''' <summary>Makes the rows anew from the data, keeping each DataRow's expanded and checked state.</summary>
    Friend Sub Rebuild()
        If Loading Then Exit Sub
        Dim Before As New Dictionary(Of DataRow, GridEXRow)(ByData)
        AllRows.Clear() : Roots.Clear() : ByData.Clear()
        If Table IsNot Nothing Then
            For i As Integer = 0 To Table.Rows.Count - 1
                Dim dr As DataRow = Table.Rows(i)
                If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then Continue For
                Dim r As New GridEXRow(Me, dr, i), Old As GridEXRow = Nothing
                If Before.TryGetValue(dr, Old) Then r.ExpandedValue = Old.ExpandedValue : r.CheckedValue = Old.CheckedValue
                AllRows.Add(r)
                ByData(dr) = r
            Next
        End If
        If IsTree Then
            Dim s As SelfReferencingSettings = _RootTable.SelfReferencingSettings
            Dim Parents As New Dictionary(Of String, GridEXRow)
            For Each r As GridEXRow In AllRows
                Dim k As String = KeyOf(r.DataRow(s.ParentDataMember))
                If k IsNot Nothing AndAlso Not Parents.ContainsKey(k) Then Parents(k) = r
            Next
            For Each r As GridEXRow In AllRows
                Dim k As String = KeyOf(r.DataRow(s.ChildDataMember)), p As GridEXRow = Nothing
                If k IsNot Nothing AndAlso Parents.TryGetValue(k, p) AndAlso p IsNot r Then
                    r.Parent = p
                    p.Children.Add(r)
                ElseIf k Is Nothing OrElse s.TreatOrphanRowsAsRoot Then
                    Roots.Add(r)
                End If
            Next
        Else
            Roots.AddRange(AllRows)
        End If
        StructureChanged()
    End Sub

    Private Shared Function KeyOf(v As Object) As String
        If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
        If IsNumeric(v) Then Return CDbl(v).ToString(CultureInfo.InvariantCulture)
        Return CStr(v)
    End Function

    ''' <summary>Makes the view's columns anew from RootTable, then its rows.</summary>
    Friend Sub StructureChanged()
        If Loading Then Exit Sub
        Syncing = True
        View.Rows.Clear()
        View.Columns.Clear()
        If _RootTable IsNot Nothing Then
            For Each c As GridEXColumn In _RootTable.Columns
                Dim vc As DataGridViewColumn
                If c.ColumnType = ColumnType.CheckBox OrElse c.ActAsSelector Then
                    vc = New DataGridViewCheckBoxColumn()
                    vc.SortMode = DataGridViewColumnSortMode.NotSortable
                Else
                    vc = New DataGridViewTextBoxColumn()
                    If Table IsNot Nothing AndAlso Table.Columns.Contains(c.DataMember) Then vc.ValueType = Table.Columns(c.DataMember).DataType
                    vc.SortMode = If(IsTree, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
                End If
                vc.Name = c.Key
                vc.Tag = c
                ApplyColumn(c, vc)
                View.Columns.Add(vc)
            Next
        End If
        Syncing = False
        RebuildView()
    End Sub

    Friend Sub ColumnChanged(c As GridEXColumn, cellsChange As Boolean)
        If Loading Then Exit Sub
        If cellsChange Then
            StructureChanged()
        Else
            For Each vc As DataGridViewColumn In View.Columns
                If vc.Tag Is c Then ApplyColumn(c, vc)
            Next
            UpdateTotals()
        End If
    End Sub

    Private Shared Sub ApplyColumn(c As GridEXColumn, vc As DataGridViewColumn)
        vc.HeaderText = c.Caption
        vc.Visible = c.Visible
        vc.ReadOnly = c.EditType = EditType.NoEdit
        If c.Width > 0 Then vc.Width = c.Width
        Dim Style As New DataGridViewCellStyle()
        If Not String.IsNullOrEmpty(c.FormatString) Then Style.Format = c.FormatString
        c.CellStyle.ApplyTo(Style)
        vc.DefaultCellStyle = Style
    End Sub

    ''' <summary>Shows the root rows and the children of expanded rows, keeping the current row.</summary>
    Friend Sub RebuildView()
        Dim Keep As GridEXRow = CurrentRow
        If Keep IsNot Nothing AndAlso Not ByData.TryGetValue(Keep.DataRow, Keep) Then Keep = Nothing
        Syncing = True
        View.Rows.Clear()
        For Each r As GridEXRow In AllRows
            r.ViewRow = Nothing
        Next
        If View.Columns.Count > 0 Then
            Dim List As New List(Of DataGridViewRow)
            AddRows(Roots, List)
            View.Rows.AddRange(List.ToArray())
        End If
        Syncing = False
        If Keep Is Nothing OrElse Keep.ViewRow Is Nothing Then
            If View.Rows.Count > 0 Then Keep = TryCast(View.Rows(0).Tag, GridEXRow)
        End If
        MoveTo(Keep)
        UpdateTotals()
    End Sub

    Private Sub AddRows(Rows As List(Of GridEXRow), List As List(Of DataGridViewRow))
        For Each r As GridEXRow In Rows
            Dim vr As New DataGridViewRow()
            vr.CreateCells(View)
            For i As Integer = 0 To View.Columns.Count - 1
                vr.Cells(i).Value = CellValue(r, CType(View.Columns(i).Tag, GridEXColumn))
            Next
            vr.Tag = r
            r.ViewRow = vr
            List.Add(vr)
            If r.ExpandedValue AndAlso r.Children.Count > 0 Then AddRows(r.Children, List)
        Next
    End Sub

    Private Function CellValue(r As GridEXRow, c As GridEXColumn) As Object
        If c.ActAsSelector Then Return r.CheckedValue
        If Not r.DataRow.Table.Columns.Contains(c.DataMember) Then Return Nothing
        Dim v As Object = r.DataRow(c.DataMember)
        If c.ColumnType = ColumnType.CheckBox Then
            Try
                Return Not IsDBNull(v) AndAlso CBool(v)
            Catch ex As InvalidCastException
                Return False
            End Try
        End If
        Return v
    End Function

    ''' <summary>Shows a row's data again in its cells.</summary>
    Friend Sub ShowRow(r As GridEXRow)
        If r.ViewRow Is Nothing OrElse r.ViewRow.DataGridView Is Nothing Then Exit Sub
        Syncing = True
        For i As Integer = 0 To View.Columns.Count - 1
            r.ViewRow.Cells(i).Value = CellValue(r, CType(View.Columns(i).Tag, GridEXColumn))
        Next
        Syncing = False
    End Sub

    Friend Sub Repaint()
        View.Invalidate()
    End Sub

    ''' <summary>
    ''' Column totals are joined into one line of text in a Label docked below the grid, and it
    ''' shows whenever a visible column has AggregateFunction.Sum. Janus GridEX instead shows totals
    ''' in a total row, with each total under its own column.
    ''' </summary>
    Private Sub UpdateTotals()
        Dim Parts As New List(Of String)
        If _RootTable IsNot Nothing AndAlso Table IsNot Nothing Then
            For Each c As GridEXColumn In _RootTable.Columns
                If c.AggregateFunction <> AggregateFunction.Sum OrElse Not c.Visible OrElse Not Table.Columns.Contains(c.DataMember) Then Continue For
                Dim Sum As Double = 0
                For Each r As GridEXRow In AllRows
                    Dim v As Object = r.DataRow(c.DataMember)
                    If Not IsDBNull(v) AndAlso IsNumeric(v) Then Sum += CDbl(v)
                Next
                Parts.Add(c.Caption & ": " & Sum.ToString(If(String.IsNullOrEmpty(c.FormatString), "#,##0.##", c.FormatString)))
            Next
        End If
        Totals.Text = String.Join("    ", Parts)
        Totals.Visible = Parts.Count > 0
    End Sub

#End Region

#Region "Data and view events"

    Private Sub Table_ColumnChanged(sender As Object, e As DataColumnChangeEventArgs) Handles Table.ColumnChanged
        If Syncing Then Exit Sub
        Dim r As GridEXRow = Nothing
        If ByData.TryGetValue(e.Row, r) Then ShowRow(r)
        UpdateTotals()
    End Sub

    Private Sub Table_RowChanged(sender As Object, e As DataRowChangeEventArgs) Handles Table.RowChanged
        If Not Syncing AndAlso e.Action = DataRowAction.Add Then Rebuild()
    End Sub

    Private Sub Table_RowDeleted(sender As Object, e As DataRowChangeEventArgs) Handles Table.RowDeleted
        Rebuild()
    End Sub

    Private Sub Table_TableCleared(sender As Object, e As DataTableClearEventArgs) Handles Table.TableCleared
        Rebuild()
    End Sub

    Private Sub View_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles View.CurrentCellDirtyStateChanged
        ' A check box is committed at once, so its click raises CellValueChanged.
        If View.IsCurrentCellDirty AndAlso TypeOf View.CurrentCell Is DataGridViewCheckBoxCell Then
            View.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub View_CellContentClick(sender As Object, e As EventArgs) Handles View.CellContentClick, View.CellMouseUp
        ' Where a check box toggles in edit mode without reporting it (Mono), end the edit to commit it.
        If TypeOf View.CurrentCell Is DataGridViewCheckBoxCell AndAlso View.IsCurrentCellInEditMode Then View.EndEdit()
    End Sub

    Private Sub View_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles View.CellValueChanged
        If Syncing OrElse Raising OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim Cell As DataGridViewCell = View.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim c As GridEXColumn = CType(View.Columns(e.ColumnIndex).Tag, GridEXColumn)
        ' A commit of an unchanged value (a second EndEdit) is no change.
        If Object.Equals(Cell.Value, CellValue(CType(Cell.OwningRow.Tag, GridEXRow), c)) Then Exit Sub
        Pending = Cell
        Raising = True
        Try
            RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(c))
        Finally
            Raising = False
        End Try
        WritePending()
    End Sub

    Private Sub WritePending()
        If Pending Is Nothing Then Exit Sub
        Dim Cell As DataGridViewCell = Pending
        Pending = Nothing
        Dim r As GridEXRow = CType(Cell.OwningRow.Tag, GridEXRow)
        Dim c As GridEXColumn = CType(Cell.OwningColumn.Tag, GridEXColumn)
        If c.ActAsSelector Then
            r.CheckedValue = CBool(Cell.Value)
        ElseIf r.DataRow.Table.Columns.Contains(c.DataMember) Then
            Syncing = True
            Try
                r.DataRow(c.DataMember) = If(Cell.Value, DBNull.Value)
            Catch ex As ArgumentException
                Syncing = False
                ShowRow(r)
            End Try
            Syncing = False
            UpdateTotals()
        End If
    End Sub

    Private Sub View_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles View.DataError
        e.ThrowException = False
    End Sub

    Private Sub View_KeyDown(sender As Object, e As KeyEventArgs) Handles View.KeyDown
        OnKeyDown(e)
        If e.Handled Then Exit Sub
        Dim r As GridEXRow = CurrentRow
        Select Case e.KeyCode
            Case Keys.Add, Keys.Oemplus
                If r IsNot Nothing Then r.Expanded = True : e.Handled = True
            Case Keys.Subtract, Keys.OemMinus
                If r IsNot Nothing Then r.Expanded = False : e.Handled = True
        End Select
    End Sub

    Private Sub View_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles View.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim r As GridEXRow = TryCast(View.Rows(e.RowIndex).Tag, GridEXRow)
        If IsTree AndAlso r IsNot Nothing AndAlso View.Columns(e.ColumnIndex) Is TreeColumn() Then r.Expanded = Not r.Expanded
        OnDoubleClick(EventArgs.Empty)
    End Sub

    Private Sub View_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles View.CellMouseDown
        ' A right click makes the row current, so its context menu acts on it.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then MoveTo(TryCast(View.Rows(e.RowIndex).Tag, GridEXRow))
    End Sub

    Private Sub View_SelectionChanged(sender As Object, e As EventArgs) Handles View.SelectionChanged
        RaiseEvent SelectionChanged(Me, e)
    End Sub

    ''' <summary>In a tree, the first visible text column carries the indent and the +/- mark.</summary>
    Private Function TreeColumn() As DataGridViewColumn
        For Each vc As DataGridViewColumn In View.Columns
            If vc.Visible AndAlso TypeOf vc Is DataGridViewTextBoxColumn Then Return vc
        Next
        Return Nothing
    End Function


    Private Sub View_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles View.CellFormatting
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim r As GridEXRow = TryCast(View.Rows(e.RowIndex).Tag, GridEXRow)
        Dim c As GridEXColumn = TryCast(View.Columns(e.ColumnIndex).Tag, GridEXColumn)
        If r Is Nothing OrElse c Is Nothing Then Exit Sub
        If IsTree AndAlso View.Columns(e.ColumnIndex) Is TreeColumn() Then
            e.Value = If(r.Children.Count = 0, "", If(r.ExpandedValue, "[-] ", "[+] ")) & CStr(If(e.Value Is Nothing OrElse IsDBNull(e.Value), "", e.Value))
            e.FormattingApplied = True
            e.CellStyle.Padding = New Padding(r.Level * 24, 0, 0, 0)
        End If
        For Each fc As GridEXFormatCondition In _RootTable.FormatConditions
            If (fc.TargetColumn Is Nothing OrElse fc.TargetColumn Is c) AndAlso fc.Matches(r) Then fc.FormatStyle.ApplyTo(e.CellStyle)
        Next
    End Sub

#End Region

    ''' <summary>A DataGridView on which Enter raises KeyDown and stays on its row.</summary>
    Private Class Viewer
        Inherits DataGridView

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData <> Keys.Enter OrElse IsCurrentCellInEditMode Then Return MyBase.ProcessDialogKey(keyData)
            OnKeyDown(New KeyEventArgs(keyData))
            Return True
        End Function

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            If e.KeyCode = Keys.Enter AndAlso Not IsCurrentCellInEditMode Then Return True
            Return MyBase.ProcessDataGridViewKey(e)
        End Function
    End Class

End Class
