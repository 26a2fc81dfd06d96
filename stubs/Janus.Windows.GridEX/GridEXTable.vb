' STAND-IN: part of a replacement for the commercial Janus GridEX grid, which cannot be had here:
' the table layout (columns, format conditions, groups, self-referencing settings). Every change
' tells the grid, which redraws what it concerns.
Imports System.Collections.ObjectModel

''' <summary>The layout of the rows the grid shows: its columns and how it draws them.</summary>
Public Class GridEXTable
    Friend ReadOnly Grid As GridEX
    Private _HierarchicalMode As HierarchicalMode

    Public ReadOnly Property Columns As GridEXColumnCollection
    Public ReadOnly Property FormatConditions As GridEXFormatConditionCollection
    Public ReadOnly Property Groups As GridEXGroupCollection
    Public ReadOnly Property SelfReferencingSettings As SelfReferencingSettings

    Friend Sub New(grid As GridEX)
        Me.Grid = grid
        Columns = New GridEXColumnCollection(Me)
        FormatConditions = New GridEXFormatConditionCollection(Me)
        Groups = New GridEXGroupCollection()
        SelfReferencingSettings = New SelfReferencingSettings(Me)
    End Sub

    ''' <summary>SelfReferencing shows the rows as a tree (see SelfReferencingSettings).</summary>
    Public Property HierarchicalMode As HierarchicalMode
        Get
            Return _HierarchicalMode
        End Get
        Set(value As HierarchicalMode)
            _HierarchicalMode = value
            Grid.Rebuild()
        End Set
    End Property
End Class

''' <summary>
''' A row is the child of the row whose ParentDataMember value equals its own ChildDataMember
''' value. A row whose parent is missing is shown at the root when TreatOrphanRowsAsRoot is set
''' (and always when its ChildDataMember is empty).
''' </summary>
Public Class SelfReferencingSettings
    Private ReadOnly Table As GridEXTable
    Private _ParentDataMember, _ChildDataMember As String
    Private _TreatOrphanRowsAsRoot As Boolean

    Friend Sub New(table As GridEXTable)
        Me.Table = table
    End Sub

    Public Property ParentDataMember As String
        Get
            Return _ParentDataMember
        End Get
        Set(value As String)
            _ParentDataMember = value
            Table.Grid.Rebuild()
        End Set
    End Property

    Public Property ChildDataMember As String
        Get
            Return _ChildDataMember
        End Get
        Set(value As String)
            _ChildDataMember = value
            Table.Grid.Rebuild()
        End Set
    End Property

    Public Property TreatOrphanRowsAsRoot As Boolean
        Get
            Return _TreatOrphanRowsAsRoot
        End Get
        Set(value As Boolean)
            _TreatOrphanRowsAsRoot = value
            Table.Grid.Rebuild()
        End Set
    End Property
End Class

''' <summary>A column of the grid, bound to the data column named DataMember.</summary>
Public Class GridEXColumn
    Friend Table As GridEXTable
    Private _Caption, _FormatString As String
    Private _Visible As Boolean = True
    Private _ColumnType As ColumnType
    Private _ActAsSelector As Boolean
    Private _EditType As EditType = EditType.TextBox
    Private _Width As Integer
    Private _AggregateFunction As AggregateFunction

    Public Property Key As String
    Public Property DataMember As String
    Public ReadOnly Property CellStyle As New GridEXFormatStyle(Me)

    Public Sub New(key As String)
        Me.Key = key
        DataMember = key
        _Caption = key
    End Sub

    ''' <summary>The column's position in its table's Columns.</summary>
    Public ReadOnly Property Index As Integer
        Get
            Return If(Table Is Nothing, -1, Table.Columns.IndexOf(Me))
        End Get
    End Property

    Public Property Caption As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            Changed(False)
        End Set
    End Property

    Public Property Visible As Boolean
        Get
            Return _Visible
        End Get
        Set(value As Boolean)
            _Visible = value
            Changed(False)
        End Set
    End Property

    Public Property Width As Integer
        Get
            Return _Width
        End Get
        Set(value As Integer)
            _Width = value
            Changed(False)
        End Set
    End Property

    ''' <summary>A .NET format string for the cells, e.g. "#,##0".</summary>
    Public Property FormatString As String
        Get
            Return _FormatString
        End Get
        Set(value As String)
            _FormatString = value
            Changed(False)
        End Set
    End Property

    ''' <summary>NoEdit makes the column read-only.</summary>
    Public Property EditType As EditType
        Get
            Return _EditType
        End Get
        Set(value As EditType)
            _EditType = value
            Changed(False)
        End Set
    End Property

    ''' <summary>Sum shows the column's total under the grid.</summary>
    Public Property AggregateFunction As AggregateFunction
        Get
            Return _AggregateFunction
        End Get
        Set(value As AggregateFunction)
            _AggregateFunction = value
            Changed(False)
        End Set
    End Property

    Public Property ColumnType As ColumnType
        Get
            Return _ColumnType
        End Get
        Set(value As ColumnType)
            _ColumnType = value
            Changed(True)
        End Set
    End Property

    ''' <summary>
    ''' The column's check box marks the row as checked (GridEXRow.IsChecked) instead of showing
    ''' and writing the data.
    ''' </summary>
    Public Property ActAsSelector As Boolean
        Get
            Return _ActAsSelector
        End Get
        Set(value As Boolean)
            _ActAsSelector = value
            Changed(True)
        End Set
    End Property

    Friend Sub Changed(cellsChange As Boolean)
        If Table IsNot Nothing Then Table.Grid.ColumnChanged(Me, cellsChange)
    End Sub
End Class

Public Class GridEXColumnCollection
    Inherits Collection(Of GridEXColumn)
    Private ReadOnly Table As GridEXTable

    Friend Sub New(table As GridEXTable)
        Me.Table = table
    End Sub

    ''' <summary>The column with this key, or Nothing.</summary>
    Default Public Overloads ReadOnly Property Item(key As String) As GridEXColumn
        Get
            For Each c As GridEXColumn In Me
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Get
    End Property

    Public Overloads Function Add(key As String) As GridEXColumn
        Dim c As New GridEXColumn(key)
        Add(c)
        Return c
    End Function

    Protected Overrides Sub InsertItem(index As Integer, item As GridEXColumn)
        item.Table = Table
        MyBase.InsertItem(index, item)
        Table.Grid.StructureChanged()
    End Sub

    Protected Overrides Sub SetItem(index As Integer, item As GridEXColumn)
        item.Table = Table
        MyBase.SetItem(index, item)
        Table.Grid.StructureChanged()
    End Sub

    Protected Overrides Sub RemoveItem(index As Integer)
        MyBase.RemoveItem(index)
        Table.Grid.StructureChanged()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        Table.Grid.StructureChanged()
    End Sub
End Class

''' <summary>Colours (and font) that a column or a format condition gives its cells.</summary>
Public Class GridEXFormatStyle
    Private ReadOnly Owner As Object
    Private _ForeColor, _BackColor As Color
    Private _Font As Font

    Public Sub New()
    End Sub

    Friend Sub New(owner As Object)
        Me.Owner = owner
    End Sub

    Public Property ForeColor As Color
        Get
            Return _ForeColor
        End Get
        Set(value As Color)
            _ForeColor = value
            Changed()
        End Set
    End Property

    Public Property BackColor As Color
        Get
            Return _BackColor
        End Get
        Set(value As Color)
            _BackColor = value
            Changed()
        End Set
    End Property

    Public Property Font As Font
        Get
            Return _Font
        End Get
        Set(value As Font)
            _Font = value
            Changed()
        End Set
    End Property

    Private Sub Changed()
        If TypeOf Owner Is GridEXColumn Then CType(Owner, GridEXColumn).Changed(False)
    End Sub

    Friend Sub ApplyTo(style As DataGridViewCellStyle)
        If Not ForeColor.IsEmpty Then style.ForeColor = ForeColor : style.SelectionForeColor = ForeColor
        If Not BackColor.IsEmpty Then style.BackColor = BackColor
        If Font IsNot Nothing Then style.Font = Font
    End Sub
End Class

''' <summary>
''' Paints TargetColumn's cell (the whole row when TargetColumn is Nothing) with FormatStyle in
''' every row whose Column value compares with Value1 as ConditionOperator says. An empty cell
''' never matches; numbers compare as numbers, anything else as text.
''' </summary>
Public Class GridEXFormatCondition
    Public Property Column As GridEXColumn
    Public Property ConditionOperator As ConditionOperator
    Public Property Value1 As Object
    Public Property Value2 As Object
    Public Property TargetColumn As GridEXColumn
    Public ReadOnly Property FormatStyle As New GridEXFormatStyle()

    Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object, Optional value2 As Object = Nothing)
        Me.Column = column
        Me.ConditionOperator = conditionOperator
        Me.Value1 = value1
        Me.Value2 = value2
    End Sub

    Friend Function Matches(row As GridEXRow) As Boolean
        If Column Is Nothing Then Return False
        Dim v As Object = row.Cells(Column).Value
        If v Is Nothing OrElse Value1 Is Nothing OrElse IsDBNull(Value1) Then Return False
        Dim c As Integer
        If IsNumeric(v) AndAlso IsNumeric(Value1) Then
            c = CDbl(v).CompareTo(CDbl(Value1))
        Else
            c = String.CompareOrdinal(CStr(v), CStr(Value1))
        End If
        Select Case ConditionOperator
            Case ConditionOperator.Equal : Return c = 0
            Case ConditionOperator.NotEqual : Return c <> 0
            Case ConditionOperator.LessThan : Return c < 0
        End Select
        Return False
    End Function
End Class

Public Class GridEXFormatConditionCollection
    Inherits Collection(Of GridEXFormatCondition)
    Private ReadOnly Table As GridEXTable

    Friend Sub New(table As GridEXTable)
        Me.Table = table
    End Sub

    Protected Overrides Sub InsertItem(index As Integer, item As GridEXFormatCondition)
        MyBase.InsertItem(index, item)
        Table.Grid.Repaint()
    End Sub

    Protected Overrides Sub RemoveItem(index As Integer)
        MyBase.RemoveItem(index)
        Table.Grid.Repaint()
    End Sub

    Protected Overrides Sub ClearItems()
        MyBase.ClearItems()
        Table.Grid.Repaint()
    End Sub
End Class

''' <summary>A grouping of the rows by a column.</summary>
Public Class GridEXGroup
    Public Property Column As GridEXColumn
End Class

Public Class GridEXGroupCollection
    Inherits Collection(Of GridEXGroup)
End Class

Public Class ColumnActionEventArgs
    Inherits EventArgs
    Public ReadOnly Property Column As GridEXColumn

    Public Sub New(column As GridEXColumn)
        Me.Column = column
    End Sub
End Class
