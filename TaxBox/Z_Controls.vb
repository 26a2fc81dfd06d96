' Thin subclasses of the ERP.Tools controls; buttons and save forms take their colours from the
' application settings when constructed, while Checkbox and UC_ComboBox add nothing.
Imports ERP.Tools

Public Class Button
    Inherits ERP.Tools.Button

    Public Sub New()
        BackColor = My.Settings.Cmd_BackColor
    End Sub
End Class

Public Class Checkbox
    Inherits ERP.Tools.Checkbox

    Public Sub New()

    End Sub

End Class

Public Class UC_ComboBox
    Inherits ERP.Tools.UC_ComboBox

    Public Sub New()

    End Sub

End Class

Public Class Form_Save
    Inherits ERP.Tools.Form_Save
    Public Sub New()
        BackColor = My.Settings.Form_BackColor
        MyBase.CmdExit.BackColor = My.Settings.Cmd_BackColor
        MyBase.CmdSave.BackColor = My.Settings.Cmd_BackColor
    End Sub
End Class
