Namespace Tools

    ''' <summary>
    ''' The signed-in user: who it is, its access codes (Z_ENC_Acces, each a level digit 1 to 5
    ''' followed by a screen's three-digit type) and the rights they give per screen
    ''' (Z_Form_Access, filled by the program).
    ''' </summary>
    Public Class Public_Users
        Public Property Code_User As Double
        Public Property Code_Store As Integer
        Public Property Name_User As String
        Public Z_Form_Access As New List(Of Form_Access)
        Public Z_ENC_Acces As String() = New String() {}

        ''' <summary>
        ''' The rights tree of the user form: the categories, each screen of Z_Form_Access once under
        ''' its category, then its five rights (view, new, edit, delete, print) under it. Columns:
        ''' "..." (ticked), Fild1 (the category's code, the screen's type, or the right's access
        ''' code: level * 1000 + type), Fild2 (caption), Fild3 (the row's parent; empty for a category).
        ''' </summary>
        Public Function Z_To_Table() As DataTable
            Dim DT As New DataTable
            DT.Columns.Add("...", GetType(Boolean)).DefaultValue = False
            DT.Columns.Add("Fild1", GetType(Long))
            DT.Columns.Add("Fild2", GetType(String))
            DT.Columns.Add("Fild3", GetType(Long))
            Dim Screens As New List(Of Form_Access)
            For Each A As Form_Access In Z_Form_Access
                If Not A.IS_Category AndAlso Not Screens.Exists(Function(S) S.Code = A.Code) Then Screens.Add(A)
            Next
            For Each A As Form_Access In Z_Form_Access
                If A.IS_Category AndAlso Screens.Exists(Function(S) S.Category = A.Code) Then DT.Rows.Add(False, A.Code, A.Caption, DBNull.Value)
            Next
            For Each A As Form_Access In Screens
                DT.Rows.Add(False, A.Code, A.Caption, A.Category)
            Next
            Dim Rights As String() = {"اجازه مشاهده", "اجازه ایجاد", "اجازه اصلاح", "اجازه حذف", "اجازه چاپ"}
            For Each A As Form_Access In Screens
                For Level As Integer = 1 To 5
                    DT.Rows.Add(False, Level * 1000 + A.Code, Rights(Level - 1), A.Code)
                Next
            Next
            Return DT
        End Function

        ''' <summary>A screen (or a category of screens) and the user's rights on it.</summary>
        Public Class Form_Access
            Public Property Code As Integer
            Public Property Name As String
            Public Property Caption As String
            Public Property Category As Integer
            Public Property IS_Category As Boolean
            Public Property IS_List As Boolean
            Public Property IS_New As Boolean
            Public Property IS_Edit As Boolean
            Public Property IS_Delete As Boolean
            Public Property IS_Print As Boolean

            ''' <summary>A category of screens.</summary>
            Public Sub New(Code As Integer, Name As String, Caption As String)
                Me.Code = Code
                Me.Name = Name
                Me.Caption = Caption
                IS_Category = True
            End Sub

            ''' <summary>A screen: its type, form name, caption and category.</summary>
            Public Sub New(Code As Integer, Name As String, Caption As String, Category As Integer)
                Me.Code = Code
                Me.Name = Name
                Me.Caption = Caption
                Me.Category = Category
            End Sub
        End Class
    End Class

End Namespace
