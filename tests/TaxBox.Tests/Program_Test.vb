Imports ERP.Tools
Imports TaxBox

' The program keeps its state in modules (the database, the signed-in user), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the program's tests: each test gets its own copy of a database made from the shipped
''' schema and brought up to date by the program's own upgrade (Data_Check_Version), and runs signed
''' in as the seeded administrator. Message boxes (PM_MsgBox) are answered by Answer and their
''' texts kept in Messages.
''' </summary>
Public MustInherit Class Program_Test
    Implements IDisposable

    Private Shared Template As String
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "taxbox-test-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>How the next message boxes are answered: True presses the accept button (Yes or OK).</summary>
    Protected Answer As Boolean = True
    Private WithEvents Watcher As New Timer With {.Interval = 50, .Enabled = True}
    Private ReadOnly Dialogs As New List(Of KeyValuePair(Of Type, Action(Of System.Windows.Forms.Form)))

    Protected Sub New(Optional ByVal Sign_In As Boolean = True)
        If Template Is Nothing Then Template = Make_Template()
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(Template, "TaxBox.db"), Path.Combine(Folder, "TaxBox.db"))
        Use_Database(Folder)
        If Sign_In Then
            Assert.True(Public_Main.PM_User_Check("admin", "admin"))
            Public_CLasse.E_Users.Z_Form_Access.Clear()
            Public_CLasse.E_Users.Load_Form_Class()
        End If
    End Sub

    Private Shared Sub Use_Database(ByVal Data_Folder As String)
        With Public_Data.WS_Data.E_Data
            .db_Provider = "SqlServer.SqlServerFactory, SqlServer"
            .db_ServerName = Data_Folder
            .db_Name = "TaxBox"
            .db_UserName = "sa"
        End With
    End Sub

    ''' <summary>A database TaxBox in Data_Folder made from the schema alone, as start.sh makes it.</summary>
    Protected Shared Sub Make_Schema_Database(ByVal Data_Folder As String)
        Directory.CreateDirectory(Data_Folder)
        Using Cn As New SqlServer.SqlServerConnection("Data Source=" & Data_Folder)
            Cn.Open()
            Using Cmd = Cn.CreateCommand()
                Cmd.CommandText = "CREATE DATABASE TaxBox"
                Cmd.ExecuteNonQuery()
            End Using
            Cn.ChangeDatabase("TaxBox")
            SqlServer.SqlCmd.RunScript(Cn, Path.Combine(Path.GetDirectoryName(GetType(Program_Test).Assembly.Location), "TaxBox_Schema.sql"))
        End Using
    End Sub

    ''' <summary>The schema, upgraded once per run to the program's version, as the first start does.</summary>
    Private Shared Function Make_Template() As String
        Dim Data_Folder As String = Path.Combine(Path.GetTempPath(), "taxbox-template-" & Guid.NewGuid().ToString("N"))
        Make_Schema_Database(Data_Folder)
        Use_Database(Data_Folder)
        Assert.True(Public_Data.Data_Check_Version(GetType(Public_Main).Assembly.GetName().Version.ToString()))
        Return Data_Folder
    End Function

    ''' <summary>Lets the forms handle what is queued for them (timers, clicks, loads).</summary>
    Protected Shared Sub Pump(Optional ByVal Milliseconds As Integer = 200)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < Until
    End Sub

    ''' <summary>The next modal form of type T that shows is handed to Act, which fills it and closes it.</summary>
    Protected Sub On_Dialog(Of T As System.Windows.Forms.Form)(ByVal Act As Action(Of T))
        On_Dialog(GetType(T), Sub(F) Act(DirectCast(F, T)))
    End Sub
    Protected Sub On_Dialog(ByVal Kind As Type, ByVal Act As Action(Of System.Windows.Forms.Form))
        Dialogs.Add(New KeyValuePair(Of Type, Action(Of System.Windows.Forms.Form))(Kind, Act))
    End Sub

    ''' <summary>A sheet of these rows, with no header row (the import reads every row as data).</summary>
    Protected Function Sheet(ParamArray Rows As Object()()) As String
        Dim DT As New DataTable
        For Each V In Rows(0)
            DT.Columns.Add("C" & DT.Columns.Count, V.GetType())
        Next
        For Each R In Rows
            DT.Rows.Add(R)
        Next
        Dim File_Name As String = Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".xlsx")
        MiniExcelLibs.MiniExcel.SaveAs(File_Name, DT, printHeader:=False)
        Return File_Name
    End Function

    ''' <summary>The next file dialog opens File_Name (typed into its name box, Open pressed); Nothing cancels it.</summary>
    Protected Sub On_File_Dialog(ByVal File_Name As String)
        On_Dialog(GetType(CommonDialog).GetNestedType("DialogForm", Reflection.BindingFlags.NonPublic),
                  Sub(F)
                      If File_Name Is Nothing Then F.CancelButton.PerformClick() : Return
                      F.Controls.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = File_Name
                      F.AcceptButton.PerformClick()
                  End Sub)
    End Sub

    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        For Each F As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            If Dialogs.Count > 0 AndAlso F.Modal AndAlso F.Visible AndAlso F.GetType() Is Dialogs(0).Key Then
                Dim Act = Dialogs(0).Value
                Dialogs.RemoveAt(0)
                Act(F)
            End If
            If F.GetType().Name = "Form_Msg" AndAlso F.Visible Then
                Messages.Add(String.Join(" ", F.Controls.OfType(Of System.Windows.Forms.Label)().Select(Function(L) L.Text)))
                Dim B As IButtonControl = If(Answer OrElse F.CancelButton Is Nothing, F.AcceptButton, F.CancelButton)
                B.PerformClick()
            End If
        Next
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Watcher.Dispose()
        For Each F As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            F.Dispose()
        Next
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class
