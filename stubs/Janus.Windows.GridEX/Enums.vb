' STAND-IN: part of a replacement for the commercial Janus GridEX grid, which cannot be had here.
' Only the enum members that TaxBox and ERP.Tools use, plus each enum's default.

''' <summary>How a format condition compares a cell with its value.</summary>
Public Enum ConditionOperator
    Equal
    NotEqual
    LessThan
End Enum

Public Enum InheritableBoolean
    [Default]
    [True]
    [False]
End Enum

''' <summary>The total shown under a column.</summary>
Public Enum AggregateFunction
    None
    Sum
End Enum

Public Enum HierarchicalMode
    None
    ''' <summary>One table whose rows point at a parent row of the same table.</summary>
    SelfReferencing
End Enum

Public Enum ColumnType
    Text
    CheckBox
End Enum

Public Enum EditType
    NoEdit
    TextBox
End Enum
