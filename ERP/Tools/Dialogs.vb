Imports System.Configuration
Imports System.IO

Namespace Tools

    ''' <summary>Shows a report's data: each table of the DataSet in its own tab.</summary>
    Public Class Form_Report
        Inherits System.Windows.Forms.Form

        Public Sub New(ByVal Rpt_Dataset As DataSet, ByVal Report_Folder As String, ByVal Report_Caption As String,
                       ByVal IS_Show As Boolean, ByVal Report_Type As String)
            Text = Report_Caption
            RightToLeft = RightToLeft.Yes
            RightToLeftLayout = True
            Size = New Size(900, 600)
            StartPosition = FormStartPosition.CenterScreen
            Dim Tabs As New TabControl With {.Dock = DockStyle.Fill}
            If Rpt_Dataset IsNot Nothing Then
                For Each T As DataTable In Rpt_Dataset.Tables
                    Dim Page As New TabPage(T.TableName)
                    Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = T, .ReadOnly = True})
                    Tabs.TabPages.Add(Page)
                Next
            End If
            Controls.Add(Tabs)
        End Sub

    End Class

    ''' <summary>
    ''' The dashboard viewer: the first table of a DataSet, or the dashboard files of a folder
    ''' with the database they read.
    ''' </summary>
    Public Class frm_D_Viewer
        Inherits Form

        Public Sub New(ByVal Data As DataSet)
            Text = "داشبورد"
            If Data IsNot Nothing AndAlso Data.Tables.Count > 0 Then
                Add_View(New DataGridView With {.DataSource = Data.Tables(0), .ReadOnly = True})
            End If
        End Sub

        Public Sub New(ByVal Dashboard_Folder As String, ByVal Conn As Public_MDLS.SQL_Conn)
            Text = "داشبورد"
            Dim Lst As New ListBox
            If Directory.Exists(Dashboard_Folder) Then
                For Each F In Directory.GetFiles(Dashboard_Folder)
                    Lst.Items.Add(Path.GetFileName(F))
                Next
            End If
            Add_View(Lst)
        End Sub

        Private Sub Add_View(ByVal C As Control)
            C.Dock = DockStyle.Fill
            Controls.Add(C)
            C.BringToFront()
        End Sub

    End Class

    ''' <summary>Shows this version and the date of its release; Yes means "updating, close the program".</summary>
    Public Class Form_Update
        Inherits System.Windows.Forms.Form

        Public Sub New(ByVal App_Name As String, ByVal Version As String, ByVal Date_Version As String)
            Dialog_Layout(Me, String.Format("{0}{1}نسخه: {2}{1}تاریخ: {3}", App_Name, vbCrLf, Version, Date_Version))
            Dialog_Button(Me, "بستن", DialogResult.No, 10)
            Text = "بروزرسانی"
        End Sub

    End Class

    ''' <summary>Asks, from its constructor, for the backup file of database db_Name; File_Zip stays Nothing on cancel.</summary>
    Public Class Form_BackUP
        Inherits System.Windows.Forms.Form

        Public Sub New(ByRef File_Zip As String, ByRef db_Name As String)
            Using D As New SaveFileDialog With {.FileName = db_Name & "_" & Now.ToString("yyyyMMdd_HHmm") & ".zip", .Filter = "Zip|*.zip"}
                If D.ShowDialog(ActiveForm) = DialogResult.OK Then File_Zip = D.FileName
            End Using
        End Sub

    End Class

    ''' <summary>Says the database cannot be opened; Yes tries again, No gives up.</summary>
    Public Class Form_DataOpen
        Inherits System.Windows.Forms.Form

        Public Sub New(ByVal Data_Name As String, ByVal Version As String)
            Dialog_Layout(Me, String.Format("بانک اطلاعاتی {0} در دسترس نیست.", Data_Name))
            Dialog_Button(Me, "تلاش دوباره", DialogResult.Yes, 10)
            Dialog_Button(Me, "خروج", DialogResult.No, 120)
            Text = Data_Name
        End Sub

    End Class

    ''' <summary>Asks, from its constructor, for the database file to attach as Data_Name; Path stays Nothing on cancel.</summary>
    Public Class Form_DataAttach
        Inherits System.Windows.Forms.Form

        Public Sub New(ByVal Data_Name As String, ByRef Path As String, ByRef NameDB As String)
            Using D As New OpenFileDialog With {.Title = Data_Name, .Filter = "*.*|*.*"}
                If D.ShowDialog(ActiveForm) <> DialogResult.OK Then Exit Sub
                Path = D.FileName
                NameDB = Data_Name
            End Using
        End Sub

    End Class

    Friend Module Dialog_Parts

        Friend Sub Dialog_Layout(ByVal F As System.Windows.Forms.Form, ByVal Message As String)
            F.FormBorderStyle = FormBorderStyle.FixedDialog
            F.MaximizeBox = False
            F.MinimizeBox = False
            F.StartPosition = FormStartPosition.CenterScreen
            F.RightToLeft = RightToLeft.Yes
            F.RightToLeftLayout = True
            F.ClientSize = New Size(400, 150)
            F.Controls.Add(New System.Windows.Forms.Label With {.Text = Message, .Bounds = New Rectangle(10, 10, 380, 90)})
        End Sub

        Friend Sub Dialog_Button(ByVal F As System.Windows.Forms.Form, ByVal Text As String, ByVal Result As DialogResult, ByVal X As Integer)
            F.Controls.Add(New System.Windows.Forms.Button With {.Text = Text, .DialogResult = Result, .Bounds = New Rectangle(X, 110, 100, 30)})
        End Sub

    End Module

    ''' <summary>
    ''' Checks for a newer version: the file named by the setting Update_Path holds the latest
    ''' version number. Load_Version_Completed tells the result; nothing is told while the setting
    ''' or the file is missing.
    ''' </summary>
    Public Class Update_Sytetia

        Private ReadOnly App_Name As String
        Private ReadOnly My_Version As String

        Public Event Load_Version_Completed(Result_Version As String)

        Public Sub New(ByVal App_Name As String, ByVal Version As String)
            Me.App_Name = App_Name
            My_Version = Version
        End Sub

        Public Sub Load_Version()
            Dim P As String = ConfigurationManager.AppSettings("Update_Path")
            If String.IsNullOrEmpty(P) OrElse Not File.Exists(P) Then Exit Sub
            Dim Last As System.Version = Nothing
            If Not System.Version.TryParse(Trim(File.ReadAllText(P)), Last) Then Exit Sub
            If Last > New System.Version(My_Version) Then
                RaiseEvent Load_Version_Completed(String.Format("نسخه جدید {0}: {1}", App_Name, Last))
            Else
                RaiseEvent Load_Version_Completed("")
            End If
        End Sub

    End Class

End Namespace
