' Wraps the ERP.Tools list, multi-select, date, grid and form controls, binding each list to a
' data class loaded from its Table_Type. UC_Tree and UC_SH attach the UC_Events handlers to the
' base control's data events. A click opens a tree form or a selection dialog. Constructors run
' before a subclass or designer assigns Table_Type, so each Load handler loads the class again
' once a type is known. Z_Store is a preset branch picker.
Imports ERP.Public
Imports ERP.Tools
Imports TaxBox.Z_Models

Public Class UC_Lists
    Inherits ERP.Tools.UC_Lists
    Public Property Table_Type As MVC_Classes.Table_Type

    Public Sub New()

    End Sub
    Private Sub UC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Table_Type is an enum, so comparing it to Nothing tests for its zero value. In that case
        ' the load is skipped and any class already set is kept.
        If Table_Type = Nothing Then
            Return
        End If
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub

End Class
Public Class UC_Tree
    Inherits UC_Lists

    Public Sub New()

        AddHandler Z_Get_Data_Name, AddressOf UC_Events.UC_Evet_Get_Data_Name
        AddHandler Z_Get_Data_Set, AddressOf UC_Events.UC_Evet_Get_Data_Set
        AddHandler Z_Get_Max_Code, AddressOf UC_Events.UC_Evet_Get_Max_Code
        AddHandler Z_Delete_Data_By_Code, AddressOf UC_Events.UC_Evet_Delete_By_Code
        AddHandler Z_Get_List_Name, AddressOf UC_Events.UC_Evet_Get_List_Name

    End Sub
    Private Sub UC_Tree_Z_Click(ByVal Sender As Object, ByRef xCode As Long) Handles MyBase.Z_Click
        ' Disables this control and then builds the tree form, passing the clicked code twice.
        Me.Enabled = False
        Dim FRM As New ERP.Tools.frm_ERP_Tree(Me, xCode, xCode)
    End Sub

    Private Sub UC_Tree_Z_Get_Data_Code_By_NG(sender As Object, NG_Data As String, ByRef Code_Data As Double, ByRef Code_Data_NG As Double) Handles MyBase.Z_Get_Data_Code_By_NG
        Code_Data = 101
        Code_Data_NG = 0
    End Sub
    Private Sub UC_Tree_Z_Save_Data(sender As Object, Code_Data As Double, Name_Data As String, Code_GH As Double, ByRef IS_OK As Boolean) Handles MyBase.Z_Save_Data
        IS_OK = True
    End Sub

End Class
Public Class UC_SH
    Inherits UC_Lists

    Sub New()
        ' Table_Type still holds its default here, because Z_Store sets it only after this
        ' constructor returns. The UC_Lists Load handler reloads the class once a type is set.
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)

        AddHandler Z_Get_Data_Name, AddressOf UC_Events.UC_Evet_Get_Data_Name
        AddHandler Z_Get_Data_Set, AddressOf UC_Events.UC_Evet_Get_Data_Set
        AddHandler Z_Get_Max_Code, AddressOf UC_Events.UC_Evet_Get_Max_Code
        ' Unlike UC_Tree, this wires code-by-name lookup but not delete by code.
        AddHandler Z_Get_Data_Code_By_Name, AddressOf UC_Events.UC_Evet_Get_Data_Code_By_Name
        AddHandler Z_Get_List_Name, AddressOf UC_Events.UC_Evet_Get_List_Name

    End Sub
    Private Sub UC_Z_Click(ByVal Sender As UC_Lists, ByRef xCode As Long) Handles MyBase.Z_Click
        ' SMA_Show returns the chosen code, which goes back to the base control through ByRef
        ' xCode.
        xCode = SMA_Show(Sender.MVC_Classes.Z_Type, , False, False)
    End Sub
End Class



Public Class Z_Store
    Inherits UC_SH

    Public Sub New()
        ' Runs after the UC_SH constructor has already loaded a class for the default type.
        Table_Type = Table_Type.A_Inventory_Store
        Caption = "شعبه:"
        IS_Validate = True
        Validate_Visible = True
    End Sub
    Private Sub UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The control selects value 1 each time it loads.
        Value = 1
    End Sub
End Class
Public Class UC_SH_Multi_MSH
    Inherits ERP.Tools.UC_List_Multi_MSH
    Public Property Table_Type As MVC_Classes.Table_Type

    Private Sub UC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Table_Type = Nothing Then
            Return
        End If
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub
    Public Sub New()
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub
    Private Sub UC_Z_Click(ByVal Sender As UC_SH_Multi_MSH, ByRef xCode As Long, ByRef Code_Data_List As List(Of Long), ByRef Data_Name_List As List(Of String)) Handles MyBase.Z_Click

        ' The code and name lists are passed ByRef, so the dialog's selections flow back to the
        ' base control.
        xCode = SMA_Show(Sender.MVC_Classes.Z_Type, , True, True, Code_Data_List, Data_Name_List)

    End Sub


End Class

Public Class UC_List_Multi
    Inherits ERP.Tools.UC_List_Multi
    Public Property Table_Type As MVC_Classes.Table_Type

    Private Sub UC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If Table_Type = Nothing Then
            Return
        End If
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub
    Public Sub New()
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub
    ''' <summary>
    ''' Column 0 supplies the codes and column Col_2 the names. Rows are appended without clearing
    ''' the lists, so existing entries stay. For example, row (5, "X") with Col_2 = 1 adds 5 and
    ''' "X". If Data_List fails, the lists are left untouched.
    ''' </summary>
    Private Sub UC_Z_Get_List_Data(ByVal Sender As UC_List_Multi, ByRef IS_OK As Boolean, ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String), Col_2 As Integer) Handles MyBase.Z_Get_List_Data
        Dim DT As New DataTable

        If Sender.MVC_Classes Is Nothing Then
            Sender.MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
        End If
        IS_OK = Data_List(Sender.MVC_Classes, DT)
        If IS_OK Then

            For I = 0 To DT.Rows.Count - 1
                Data_Code.Add(DT.Rows(I)(0))
                Data_Name.Add(DT.Rows(I)(Col_2))
            Next
        End If

    End Sub


End Class

''' <summary>
''' Empty subclasses that take all their behavior from their ERP.Tools bases.
''' </summary>
Public Class UC_Date
    Inherits ERP.Tools.UC_Date


End Class
Public Class UC_Date_Time
    Inherits ERP.Tools.UC_Date_Time

End Class

Public Class Form
    Inherits ERP.Tools.Form

End Class
Public Class UC_Grid
    Inherits ERP.Tools.UC_Grid

End Class
