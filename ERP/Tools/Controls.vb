Namespace Tools

    ''' <summary>A check box whose Value is 1 when checked and 0 when not, always in step with Checked.</summary>
    Public Class Checkbox
        Inherits System.Windows.Forms.CheckBox

        Public Property Value As Integer
            Get
                Return If(Checked, 1, 0)
            End Get
            Set(value As Integer)
                Checked = value <> 0
            End Set
        End Property

    End Class

    Public Class Button
        Inherits System.Windows.Forms.Button
    End Class

    Public Class Label
        Inherits System.Windows.Forms.Label
    End Class

    Public Class GroupBox
        Inherits System.Windows.Forms.GroupBox
    End Class

End Namespace
