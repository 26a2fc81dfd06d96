Namespace Tools

    ''' <summary>
    ''' The shared part of the two multi-record pickers: a read-only line naming the picked records
    ''' and a list button. Value is the picked codes, comma-separated, ready for an IN (...) list;
    ''' "" for none, and an empty list is never valid.
    ''' </summary>
    Public MustInherit Class UC_List_Codes
        Inherits UC_Object

        Protected ReadOnly txt As New TextBox
        Protected WithEvents cmdList As New System.Windows.Forms.Button
        Protected Codes As New List(Of Long)

        Public Sub New()
            txt.ReadOnly = True
            txt.BorderStyle = BorderStyle.FixedSingle
            cmdList.Text = "..."
            cmdList.RightToLeft = RightToLeft.No
            cmdList.Padding = Padding.Empty
            Controls.Add(txt)
            Controls.Add(cmdList)
        End Sub

        Protected Overrides ReadOnly Property Editor As Control
            Get
                Return cmdList
            End Get
        End Property

        ''' <summary>The picked codes, comma-separated. A single number may be assigned.</summary>
        Public Property Value As String
            Get
                Return String.Join(",", Codes)
            End Get
            Set(value As String)
                Codes = New List(Of Long)
                For Each S In Split(If(value, ""), ",")
                    If Val(S) <> 0 Then Codes.Add(CLng(Val(S)))
                Next
                Value_Assigned()
            End Set
        End Property

        ''' <summary>After Value is assigned: shows the new codes' records.</summary>
        Protected Overridable Sub Value_Assigned()
            Show_Names()
        End Sub

        Protected Overrides Function Is_Well_Formed() As Boolean
            Return Codes.Count > 0
        End Function

        Protected Overrides Function Is_Filled() As Boolean
            Return Codes.Count > 0
        End Function

        Protected Overrides Sub Layout_Editor(ByVal Area As Rectangle)
            Dim Btn As Integer = Math.Min(34, Area.Width)
            Place_Button(cmdList, Btn, Area)
            Place_Line(txt, Btn, Area.Width - Btn, Area)
        End Sub

        ''' <summary>Shows the picked records in the line.</summary>
        Protected MustOverride Sub Show_Names()

        ''' <summary>Lets the user pick from the list.</summary>
        Protected MustOverride Sub List_Click()

        Private Sub cmdList_Click(sender As Object, e As EventArgs) Handles cmdList.Click
            List_Click()
        End Sub

    End Class

    ''' <summary>
    ''' A captioned list of ticked records. Value is their codes, comma-separated, ready for an
    ''' IN (...) list; the lines come from the program through Z_Get_List_Data (codes and names).
    ''' </summary>
    Public Class UC_List_Multi
        Inherits UC_List_Codes

        Private List_Code As List(Of Long)
        Private List_Name As List(Of String)

        Public Property MVC_Classes As ERP.Public.EMVC

        Public Event Z_Get_List_Data(Sender As Object, ByRef IS_OK As Boolean, ByRef Data_Code As List(Of Long), ByRef Data_Name As List(Of String), Col_2 As Integer)

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Load_List()
        End Sub

        Private Function Load_List() As Boolean
            If List_Code IsNot Nothing Then Return True
            Dim OK As Boolean = False
            Dim C As New List(Of Long), N As New List(Of String)
            RaiseEvent Z_Get_List_Data(Me, OK, C, N, 1)
            If Not OK Then Return False
            List_Code = C
            List_Name = N
            Show_Names()
            Return True
        End Function

        Protected Overrides Sub Show_Names()
            Dim Names As New List(Of String)
            For Each C In Codes
                Dim I As Integer = If(List_Code Is Nothing, -1, List_Code.IndexOf(C))
                Names.Add(If(I >= 0 AndAlso I < List_Name.Count, List_Name(I), C.ToString()))
            Next
            txt.Text = String.Join("، ", Names)
        End Sub

        Protected Overrides Sub List_Click()
            If Not Load_List() Then Exit Sub
            Dim Ticked As New List(Of Integer)
            For Each C In Codes
                If List_Code.Contains(C) Then Ticked.Add(List_Code.IndexOf(C))
            Next
            Using F As New Form_Pick(Me, List_Name, True, Ticked)
                If F.ShowDialog(FindForm()) <> DialogResult.OK Then Exit Sub
                Codes.Clear()
                For Each I In F.Ticked
                    Codes.Add(List_Code(I))
                Next
            End Using
            Show_Names()
        End Sub

    End Class

    ''' <summary>
    ''' A captioned multi-record picker whose button lets the program show its own list
    ''' (Z_Click fills the code and name lists). Value is the codes, comma-separated.
    ''' </summary>
    Public Class UC_List_Multi_MSH
        Inherits UC_List_Codes

        Private Names As New List(Of String)

        Public Property MVC_Classes As ERP.Public.EMVC

        Public Event Z_Click(Sender As Object, ByRef xCode As Long, ByRef Code_Data_List As List(Of Long), ByRef Data_Name_List As List(Of String))

        ''' <summary>Assigned codes come without names.</summary>
        Protected Overrides Sub Value_Assigned()
            Names = New List(Of String)
            Show_Names()
        End Sub

        Protected Overrides Sub Show_Names()
            txt.Text = If(Names.Count = Codes.Count AndAlso Codes.Count > 0, String.Join("، ", Names), String.Join(",", Codes))
        End Sub

        Protected Overrides Sub List_Click()
            Dim xCode As Long = 0
            Dim C As New List(Of Long)(Codes), N As New List(Of String)(Names)
            RaiseEvent Z_Click(Me, xCode, C, N)
            If C Is Nothing Then Exit Sub
            Codes = New List(Of Long)(C)
            Names = If(N Is Nothing, New List(Of String), New List(Of String)(N))
            Show_Names()
        End Sub

    End Class

End Namespace
