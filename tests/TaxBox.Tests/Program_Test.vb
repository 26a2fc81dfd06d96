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
    ''' <summary>The file that the next file dialog opens (its name typed in, Open pressed).</summary>
    Protected Open_File As String
    Private ReadOnly On_Show As New List(Of KeyValuePair(Of Type, Action(Of System.Windows.Forms.Form)))

    ''' <summary>Runs Action once on the next form of type T that shows (a dialog the program opens).</summary>
    Protected Sub When_Shown(Of T As System.Windows.Forms.Form)(ByVal Action As Action(Of T))
        On_Show.Add(New KeyValuePair(Of Type, Action(Of System.Windows.Forms.Form))(GetType(T), Sub(F) Action(DirectCast(F, T))))
    End Sub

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

    ''' <summary>The schema, upgraded once per run to the program's version, as the first start does.</summary>
    Private Shared Function Make_Template() As String
        Dim Data_Folder As String = Path.Combine(Path.GetTempPath(), "taxbox-template-" & Guid.NewGuid().ToString("N"))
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

    Private Sub Watcher_Tick(sender As Object, e As EventArgs) Handles Watcher.Tick
        For Each F As System.Windows.Forms.Form In Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
            If F.GetType().Name = "Form_Msg" AndAlso F.Visible Then
                Messages.Add(String.Join(" ", F.Controls.OfType(Of System.Windows.Forms.Label)().Select(Function(L) L.Text)))
                Dim B As IButtonControl = If(Answer OrElse F.CancelButton Is Nothing, F.AcceptButton, F.CancelButton)
                B.PerformClick()
            ElseIf F.GetType().Name = "DialogForm" AndAlso F.Visible AndAlso Open_File IsNot Nothing Then
                F.Controls.OfType(Of ComboBox)().First(Function(C) C.GetType() Is GetType(ComboBox) AndAlso C.DropDownStyle = ComboBoxStyle.DropDown).Text = Open_File
                Open_File = Nothing
                F.AcceptButton.PerformClick()
            ElseIf F.Visible Then
                Dim H = On_Show.FirstOrDefault(Function(X) X.Key.IsInstanceOfType(F))
                If H.Key IsNot Nothing Then On_Show.Remove(H) : H.Value.Invoke(F)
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
