' STAND-IN: part of a replacement for the commercial Janus GridEX grid, which cannot be had here:
' a row of the grid and its cells, read from and written to the bound DataRow.

''' <summary>A row of the grid: one DataRow of the bound table.</summary>
Public Class GridEXRow
    Private ReadOnly Grid As GridEX
    Friend ExpandedValue, CheckedValue As Boolean
    Friend ReadOnly Children As New List(Of GridEXRow)
    Friend ViewRow As DataGridViewRow

    ''' <summary>The row's position in the bound DataTable (also for child rows).</summary>
    Public ReadOnly Property RowIndex As Integer
    Public ReadOnly Property DataRow As DataRow
    Public ReadOnly Property Cells As GridEXCellCollection
    Public Property Parent As GridEXRow

    Friend Sub New(grid As GridEX, row As DataRow, index As Integer)
        Me.Grid = grid
        DataRow = row
        RowIndex = index
        Cells = New GridEXCellCollection(grid, Me)
    End Sub

    ''' <summary>How deep the row sits in the tree (0 at the root).</summary>
    Public ReadOnly Property Level As Integer
        Get
            Return If(Parent Is Nothing, 0, Parent.Level + 1)
        End Get
    End Property

    ''' <summary>The row's child rows, shown under it while it is expanded.</summary>
    Public Function GetChildRecords() As GridEXRow()
        Return Children.ToArray()
    End Function

    Public Property Expanded As Boolean
        Get
            Return ExpandedValue
        End Get
        Set(value As Boolean)
            If ExpandedValue = value Then Exit Property
            ExpandedValue = value
            If Children.Count > 0 Then Grid.RebuildView()
        End Set
    End Property

    ''' <summary>The check of the selector column (GridEXColumn.ActAsSelector).</summary>
    Public Property IsChecked As Boolean
        Get
            Return CheckedValue
        End Get
        Set(value As Boolean)
            CheckedValue = value
            Grid.ShowRow(Me)
        End Set
    End Property
End Class

Public Class GridEXCellCollection
    Private ReadOnly Grid As GridEX
    Private ReadOnly Row As GridEXRow

    Friend Sub New(grid As GridEX, row As GridEXRow)
        Me.Grid = grid
        Me.Row = row
    End Sub

    ''' <summary>The cell of a column given as a GridEXColumn, an index or a key.</summary>
    Default Public ReadOnly Property Item(column As Object) As GridEXCell
        Get
            Dim c As GridEXColumn = TryCast(column, GridEXColumn)
            If c Is Nothing AndAlso Grid.RootTable IsNot Nothing Then
                If TypeOf column Is String Then c = Grid.RootTable.Columns(CStr(column)) Else c = Grid.RootTable.Columns(CInt(column))
            End If
            If c Is Nothing Then Throw New ArgumentException("No column " & CStr(column) & " in the grid.")
            Return New GridEXCell(Row, c)
        End Get
    End Property
End Class

Public Class GridEXCell
    Public ReadOnly Property Row As GridEXRow
    Public ReadOnly Property Column As GridEXColumn

    Friend Sub New(row As GridEXRow, column As GridEXColumn)
        Me.Row = row
        Me.Column = column
    End Sub

    ''' <summary>The data of the cell; Nothing where the data is null or there is no such data column.</summary>
    Public Property Value As Object
        Get
            If Column.ActAsSelector Then Return Row.IsChecked
            Dim t As DataTable = Row.DataRow.Table
            If Not t.Columns.Contains(Column.DataMember) Then Return Nothing
            Dim v As Object = Row.DataRow(Column.DataMember)
            Return If(IsDBNull(v), Nothing, v)
        End Get
        Set(value As Object)
            If Column.ActAsSelector Then
                Row.IsChecked = CBool(value)
            Else
                Row.DataRow(Column.DataMember) = If(value, DBNull.Value)
            End If
        End Set
    End Property
End Class
