Namespace Tools

    ''' <summary>
    ''' The tree picker of a UC_Lists: shows itself from its constructor with the records of the
    ''' owner's Z_Get_Data_Set under their parents, returns the chosen code in Code_Data and enables
    ''' the owner again. Delete removes a childless record through Z_Delete_Data_By_Code.
    ''' </summary>
    Public Class frm_ERP_Tree
        Inherits System.Windows.Forms.Form

        Private ReadOnly Owner_List As UC_Lists
        Private ReadOnly Tree As New TreeView
        ''' <summary>
        ''' Chosen starts as the incoming code, so closing without a pick hands Code_Data back
        ''' unchanged.
        ''' </summary>
        Private Chosen As Long

        ''' <summary>
        ''' The constructor shows the form modally, so New returns only after the dialog closes,
        ''' with the result written to Code_Data.
        ''' </summary>
        Public Sub New(ByVal Owner_List As UC_Lists, ByRef Code_Data As Long, ByVal Code_Select As Long)
            Me.Owner_List = Owner_List
            Chosen = Code_Data
            Text = Owner_List.Caption
            RightToLeft = RightToLeft.Yes
            RightToLeftLayout = True
            StartPosition = FormStartPosition.CenterScreen
            Size = New Size(400, 500)
            Tree.Dock = DockStyle.Fill
            Tree.HideSelection = False
            Dim Bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40}
            Bar.Controls.Add(Bar_Button("انتخاب", AddressOf Pick))
            Bar.Controls.Add(Bar_Button("حذف", AddressOf Delete_Node))
            ' Closing directly leaves Chosen as it was.
            Bar.Controls.Add(Bar_Button("بستن", Sub() Close()))
            ' The tree is added first, so it is docked last and fills the space above the
            ' bottom-docked Bar.
            Controls.Add(Tree)
            Controls.Add(Bar)
            AddHandler Tree.NodeMouseDoubleClick, Sub() Pick()
            Fill(Code_Select)
            Try
                ' Whatever happens in the dialog, Finally re-enables the owner list.
                ShowDialog(Owner_List.FindForm())
            Finally
                Owner_List.Enabled = True
            End Try
            Code_Data = Chosen
        End Sub

        Private Shared Function Bar_Button(ByVal Text As String, ByVal Click As Action) As System.Windows.Forms.Button
            Dim B As New System.Windows.Forms.Button With {.Text = Text, .Width = 100, .Height = 30}
            ' The lambda wraps the Action so it fits the Click event's signature.
            AddHandler B.Click, Sub() Click()
            Return B
        End Function

        ''' <summary>
        ''' Column 0 is the code and column 1 the name; the parent is the column that the model names
        ''' "...Parent..." (by its DB name or its caption).
        ''' </summary>
        Private Sub Fill(ByVal Code_Select As Long)
            Tree.Nodes.Clear()
            Dim DT As DataTable = Owner_List.Get_Data_Set()
            ' No table, or a table with fewer than two columns (code and name), leaves the tree
            ' empty.
            If DT Is Nothing OrElse DT.Columns.Count < 2 Then Exit Sub
            Dim Parent_Col As Integer = Find_Parent_Column(DT)
            ' The first pass makes every node, so a child can attach to a parent whose row comes
            ' later in the table.
            Dim Nodes As New Dictionary(Of Long, TreeNode)
            For Each R As DataRow In DT.Rows
                ' Val reads the code from its text, so a code that is not numeric becomes 0.
                Dim Code As Long = CLng(Val(R(0).ToString()))
                Nodes(Code) = New TreeNode(R(1).ToString()) With {.Tag = Code}
            Next
            For Each R As DataRow In DT.Rows
                Dim Node As TreeNode = Nodes(CLng(Val(R(0).ToString())))
                ' Without a parent column, every row is a root. A parent of 0, an unknown parent,
                ' or a row naming itself as parent also makes a root.
                Dim Parent As Long = If(Parent_Col < 0, 0, CLng(Val(R(Parent_Col).ToString())))
                If Parent <> 0 AndAlso Nodes.ContainsKey(Parent) AndAlso Nodes(Parent) IsNot Node Then
                    Nodes(Parent).Nodes.Add(Node)
                Else
                    Tree.Nodes.Add(Node)
                End If
            Next
            ' The node for Code_Select is preselected when the data holds it.
            If Nodes.ContainsKey(Code_Select) Then Tree.SelectedNode = Nodes(Code_Select)
            Tree.ExpandAll()
        End Sub

        Private Function Find_Parent_Column(ByVal DT As DataTable) As Integer
            Dim Names As New List(Of String)
            ' The candidate names come from the model's V_Object properties whose DB_Name contains
            ' "Parent", each added both by its trimmed DB_Name and by its caption.
            If Owner_List.MVC_Classes IsNot Nothing Then
                For Each P In Owner_List.MVC_Classes.GetType().GetProperties()
                    Dim V = TryCast(P.GetValue(Owner_List.MVC_Classes, Nothing), ERP.Public.EMVC.V_Object)
                    If V IsNot Nothing AndAlso V.DB_Name IsNot Nothing AndAlso V.DB_Name.IndexOf("Parent", StringComparison.OrdinalIgnoreCase) >= 0 Then
                        Names.Add(Trim(V.DB_Name))
                        Names.Add(V.Caption)
                    End If
                Next
            End If
            ' The search starts at column 2, skipping the code and name columns; the first column
            ' that matches wins.
            For I = 2 To DT.Columns.Count - 1
                Dim N As String = DT.Columns(I).ColumnName
                If Names.Contains(N) OrElse N.IndexOf("Parent", StringComparison.OrdinalIgnoreCase) >= 0 Then Return I
            Next
            Return -1
        End Function

        Private Sub Pick()
            ' With nothing selected, the form stays open.
            If Tree.SelectedNode Is Nothing Then Exit Sub
            Chosen = CLng(Tree.SelectedNode.Tag)
            Close()
        End Sub

        Private Sub Delete_Node()
            Dim Node As TreeNode = Tree.SelectedNode
            ' Only a leaf node can be deleted; a node with children is ignored.
            If Node Is Nothing OrElse Node.Nodes.Count > 0 Then Exit Sub
            If PM_MsgBox("حذف " & Node.Text & "؟", Msg_Type.Question, "", MSG_Button_Type.Pish_Farz, BackColor, SystemColors.Control) <> MsgBoxResult.Yes Then Exit Sub
            ' The node leaves the tree only when the owner reports that the record was deleted.
            If Owner_List.Delete_By_Code(CLng(Node.Tag)) Then Node.Remove()
        End Sub

    End Class

End Namespace
