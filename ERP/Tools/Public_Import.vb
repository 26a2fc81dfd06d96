Imports System.IO
Imports ExcelDataReader

Namespace Tools

    Public Module Public_Import

        ''' <summary>
        ''' Asks for a spreadsheet (.xlsx or .xls) and returns the rows of its first sheet, every
        ''' row as data, in columns F1, F2, ... (numbers, dates or text, as the column holds);
        ''' Nothing when the user cancels.
        ''' </summary>
        Public Function Import_File() As DataTable
            Using D As New OpenFileDialog With {.Filter = "Excel|*.xlsx;*.xls"}
                ' Cancelling or closing the dialog returns Nothing, so callers must check for
                ' Nothing before using the table.
                If D.ShowDialog(System.Windows.Forms.Form.ActiveForm) <> DialogResult.OK Then Return Nothing
                Return Read_Sheet(D.FileName)
            End Using
        End Function

        Friend Function Read_Sheet(ByVal File_Name As String) As DataTable
            Dim Rows As New List(Of Object())
            ' FileShare.ReadWrite lets the file be read while another program still has it open
            ' for writing.
            Using S As Stream = File.Open(File_Name, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                  R As IExcelDataReader = ExcelReaderFactory.CreateReader(S)
                ' Read walks the rows of the first sheet only. A header row is kept as an ordinary
                ' data row.
                While R.Read()
                    ' FieldCount can differ from row to row, so the arrays can have different
                    ' lengths.
                    Dim Row(R.FieldCount - 1) As Object
                    Dim Empty As Boolean = True
                    For I = 0 To R.FieldCount - 1
                        Row(I) = R.GetValue(I)
                        ' A cell counts as empty when it is Nothing or only whitespace. A row
                        ' whose cells are all empty is dropped.
                        If Row(I) IsNot Nothing AndAlso Trim(Row(I).ToString()) <> "" Then Empty = False
                    Next
                    If Not Empty Then Rows.Add(Row)
                End While
            End Using
            ' The widest row sets the column count. Shorter rows leave their trailing columns
            ' DBNull.
            Dim N As Integer = 0
            For Each Row In Rows
                N = Math.Max(N, Row.Length)
            Next
            Dim DT As New DataTable
            For I = 0 To N - 1
                ' If a column holds only the numbers 12 and 7.5, it is Double. If it holds 12 and
                ' "abc", it is String.
                DT.Columns.Add("F" & (I + 1), Column_Type(Rows, I))
            Next
            For Each Row In Rows
                Dim DR As DataRow = DT.NewRow()
                For I = 0 To Row.Length - 1
                    ' A missing cell stays DBNull instead of being converted.
                    If Row(I) Is Nothing Then Continue For
                    ' In a String column a number is stored as its ToString text, for example 12.5
                    ' becomes "12.5".
                    DR(I) = If(DT.Columns(I).DataType Is GetType(String), Row(I).ToString(), Row(I))
                Next
                DT.Rows.Add(DR)
            Next
            Return DT
        End Function

        ''' <summary>Double or Date when every cell of the column holds one, else String.</summary>
        Private Function Column_Type(ByVal Rows As List(Of Object()), ByVal I As Integer) As Type
            Dim T As Type = Nothing
            For Each Row In Rows
                If I >= Row.Length OrElse Row(I) Is Nothing Then Continue For
                Dim C As Type = Row(I).GetType()
                ' Any cell type other than Double or Date makes the whole column String.
                If C IsNot GetType(Double) AndAlso C IsNot GetType(Date) Then Return GetType(String)
                ' Mixing Double and Date cells in one column also makes it String.
                If T IsNot Nothing AndAlso T IsNot C Then Return GetType(String)
                T = C
            Next
            ' A column with no values at all is String.
            Return If(T, GetType(String))
        End Function

    End Module

End Namespace
