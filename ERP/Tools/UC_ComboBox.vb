Imports System.ComponentModel

Namespace Tools

    ''' <summary>
    ''' A captioned drop-down list. Value is the selected index (-1 for none); Items_Code may hold a
    ''' code for each item, filled by the caller.
    ''' </summary>
    Public Class UC_ComboBox
        Inherits UC_Object

        Private WithEvents cmb As New ComboBox
        ''' <summary>
        ''' Items_Code is indexed like Items and is filled by the caller. This control does not keep
        ''' the two in step.
        ''' </summary>
        Public Items_Code() As Double

        Public Event SelectedIndexChanged(sender As Object, e As EventArgs)
        Public Event Z_Keylost(Sender As Object, e As KeyPressEventArgs)

        Public Sub New()
            ' DropDownList allows only items from the list, so the selection is always an index or
            ' -1.
            cmb.DropDownStyle = ComboBoxStyle.DropDownList
            Controls.Add(cmb)
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return cmb
            End Get
        End Property

        ''' <summary>
        ''' Content visibility lets the designer save the items into the form's code.
        ''' </summary>
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return cmb.Items
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return cmb.SelectedIndex
            End Get
            Set(value As Integer)
                ' An out-of-range index, such as 5 with three items or -2, becomes -1 instead of
                ' throwing.
                cmb.SelectedIndex = If(value >= -1 AndAlso value < cmb.Items.Count, value, -1)
            End Set
        End Property

        ''' <summary>The selected index.</summary>
        Public Property Value As Integer
            Get
                ' Value is the index itself, not the matching Items_Code entry.
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Sub Clear()
            SelectedIndex = -1
        End Sub

        Protected Overrides Function Is_Filled() As Boolean
            ' Only -1 counts as unfilled.
            Return cmb.SelectedIndex >= 0
        End Function

        Private Sub cmb_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb.SelectedIndexChanged
            ' The event is raised again with Me as sender, so handlers see this control and not
            ' the inner ComboBox.
            RaiseEvent SelectedIndexChanged(Me, e)
        End Sub

        Private Sub cmb_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmb.KeyPress
            If e.KeyChar <> ChrW(13) Then Exit Sub
            ' Enter is consumed, Z_Keylost is raised, and focus moves to the next control.
            e.Handled = True
            RaiseEvent Z_Keylost(Me, e)
            Next_Control()
        End Sub

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            Place_Line(cmb, 0, Area.Width, Area)
        End Sub

    End Class

End Namespace
