' The framework's dialogs. Three of them are plain stand-ins for what cannot be had: Form_Report (the
' report renderer), frm_D_Viewer (the dashboard viewer) and Update_Sytetia (the vendor's update server).
Imports System.Configuration
Imports System.IO
Imports System.Xml.Linq

Namespace Tools

    ''' <summary>
    ''' Stand-in for the report engine, which cannot be had: shows the report's data plainly, each
    ''' table of the DataSet in its own tab, instead of rendering a template of the Report folder.
    ''' </summary>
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
                    Page.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = T, .ReadOnly = True, .AllowUserToAddRows = False})
                    Tabs.TabPages.Add(Page)
                Next
            End If
            Controls.Add(Tabs)
            Controls.Add(New System.Windows.Forms.Label With {.Text = Report_Caption, .Dock = DockStyle.Top, .Height = 30, .Font = New Font(Font.FontFamily, 12, FontStyle.Bold)})
            Dim Close_Button As New System.Windows.Forms.Button With {.Text = "بستن", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
            Controls.Add(Close_Button)
            CancelButton = Close_Button
        End Sub

    End Class

    ''' <summary>
    ''' Stand-in for the dashboard viewer, which cannot be had: the first table of a DataSet, or the
    ''' dashboards of a folder (*.xml) shown plainly with the data of their queries from the
    ''' database. A dashboard file: Dashboard (Title), its Query elements (Name, the SQL as text)
    ''' and its items, each on a Query: a Card shows one card a row (its ActualValue column large,
    ''' its Title and Subtitle columns below, as the lightweight card layout does), any other item
    ''' the rows in a grid.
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
            Dim WS As New WebService.WS_Data_Class
            WS.E_Data.db_ServerName = Conn.db_Server
            WS.E_Data.db_Name = Conn.db_Database
            WS.E_Data.db_UserName = Conn.db_Username
            WS.E_Data.db_Password = Conn.db_Pass
            Dim Board As New FlowLayoutPanel With {.AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False}
            If Directory.Exists(Dashboard_Folder) Then
                For Each F In Directory.GetFiles(Dashboard_Folder, "*.xml")
                    Dim X As XElement = XElement.Load(F)
                    Board.Controls.Add(New System.Windows.Forms.Label With {.Text = CStr(X.Attribute("Title")), .AutoSize = True, .Font = New Font(Font.FontFamily, 14, FontStyle.Bold)})
                    For Each Item In X.Elements().Where(Function(E) E.Name <> "Query")
                        Dim DT As New DataTable
                        WS.WS_Data_Table_List_SQL(CStr(Item.Attribute("Name")), DT, X.Elements("Query").First(Function(Q) CStr(Q.Attribute("Name")) = CStr(Item.Attribute("Query"))).Value, Nothing)
                        Dim Box As New System.Windows.Forms.GroupBox With {.Text = CStr(Item.Attribute("Name")), .Size = New Size(760, 160)}
                        If Item.Name = "Card" Then
                            Dim Cards As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True}
                            For Each R As DataRow In DT.Rows
                                Dim Card As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .Size = New Size(170, 100), .BorderStyle = BorderStyle.FixedSingle}
                                Card.Controls.Add(Card_Line(R, Item, "ActualValue", 16, Color.Black))
                                Card.Controls.Add(Card_Line(R, Item, "Title", 9, Color.Gray))
                                Card.Controls.Add(Card_Line(R, Item, "Subtitle", 9, Color.Gray))
                                Cards.Controls.Add(Card)
                            Next
                            Box.Controls.Add(Cards)
                        Else
                            Box.Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .DataSource = DT, .ReadOnly = True})
                        End If
                        Board.Controls.Add(Box)
                    Next
                Next
            End If
            Add_View(Board)
        End Sub

        ''' <summary>The value of the card's column named by the item's attribute Part, in a label.</summary>
        Private Function Card_Line(ByVal R As DataRow, ByVal Item As XElement, ByVal Part As String, ByVal Size As Single, ByVal Fore As Color) As System.Windows.Forms.Label
            Dim Column As String = CStr(Item.Attribute(Part))
            Dim V As Object = If(Column Is Nothing, Nothing, R(Column))
            Return New System.Windows.Forms.Label With {.Text = If(IsNumeric(V) AndAlso Not TypeOf V Is String, CDbl(V).ToString("#,0"), CStr(If(IsDBNull(V), "", V))),
                .AutoSize = True, .Font = New Font(Font.FontFamily, Size), .ForeColor = Fore}
        End Function

        ''' <summary>The view fills the form above its button bar; the form fills its tab, as the report forms do.</summary>
        Private Sub Add_View(ByVal C As Control)
            C.Bounds = New Rectangle(3, 3, ClientSize.Width - 6, GroupBox1.Top - 6)
            C.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Controls.Add(C)
            WindowState = FormWindowState.Maximized
        End Sub

    End Class

    ''' <summary>
    ''' Shows this version and the date of its release, and the newest version that the update
    ''' location (Update_Sytetia.Update_Path) names. The download and install of the vendor's
    ''' update server cannot be had: the dialog only tells, and closes with No.
    ''' </summary>
    Public Class Form_Update
        Inherits System.Windows.Forms.Form

        Public Sub New(ByVal App_Name As String, ByVal Version As String, ByVal Date_Version As String)
            Dim Last As System.Version = Update_Sytetia.Newest_Version()
            Dialog_Layout(Me, String.Format("{0}{1}نسخه: {2}{1}تاریخ: {3}{1}آخرین نسخه: {4}", App_Name, vbCrLf, Version, Date_Version, If(Last Is Nothing, "-", Last.ToString())))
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

    ''' <summary>
    ''' The database cannot be opened: the server, database, user and password of the data service
    ''' that was checked are edited here. Yes (try again) keeps them, in the config file too; No
    ''' gives up.
    ''' </summary>
    Public Class Form_DataOpen
        Inherits System.Windows.Forms.Form

        Public ReadOnly db_ServerName, db_Name, db_UserName, db_Password As New TextBox

        Public Sub New(ByVal Data_Name As String, ByVal Version As String)
            Dim E As WebService.WS_Data_Setting = WebService.WS_Data_Class.Last_Checked.E_Data
            Dialog_Layout(Me, String.Format("بانک اطلاعاتی {0} در دسترس نیست.", Data_Name), 4)
            Dialog_Field(Me, "سرور:", db_ServerName, E.db_ServerName, 0)
            Dialog_Field(Me, "بانک اطلاعاتی:", db_Name, E.db_Name, 1)
            Dialog_Field(Me, "کاربر:", db_UserName, E.db_UserName, 2)
            Dialog_Field(Me, "رمز عبور:", db_Password, E.db_Password, 3)
            db_Password.UseSystemPasswordChar = True
            Dialog_Button(Me, "تلاش دوباره", DialogResult.Yes, 10)
            Dialog_Button(Me, "خروج", DialogResult.No, 120)
            Text = Data_Name
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            If DialogResult = DialogResult.Yes Then
                Dim S As WebService.WS_Data_Setting = WebService.WS_Data_Class.Last_Checked.E_Data
                S.db_ServerName = db_ServerName.Text
                S.db_Name = db_Name.Text
                S.db_UserName = db_UserName.Text
                S.db_Password = db_Password.Text
                S.Save()
            End If
            MyBase.OnFormClosed(e)
        End Sub

    End Class

    ''' <summary>
    ''' Asks, from its constructor, for the file to attach (a database file, or a backup) and the
    ''' name to attach it as (the checked data service's database); Path stays Nothing on cancel.
    ''' </summary>
    Public Class Form_DataAttach
        Inherits System.Windows.Forms.Form

        Public ReadOnly File_Path, db_Name As New TextBox
        Private WithEvents cmdFile As New System.Windows.Forms.Button With {.Text = "...", .Padding = Padding.Empty}

        Public Sub New(ByVal Data_Name As String, ByRef Path As String, ByRef NameDB As String)
            Dialog_Layout(Me, String.Format("بانک اطلاعاتی {0} پیدا نشد: فایل آن یا پشتیبان آن را انتخاب کنید.", Data_Name), 2)
            Dialog_Field(Me, "فایل:", File_Path, "", 0)
            Dialog_Field(Me, "نام بانک:", db_Name, WebService.WS_Data_Class.Last_Checked.E_Data.db_Name, 1)
            File_Path.Width -= 40
            cmdFile.Bounds = New Rectangle(File_Path.Right + 5, File_Path.Top, 35, File_Path.Height)
            Controls.Add(cmdFile)
            Dialog_Button(Me, "اتصال", DialogResult.OK, 10)
            Dialog_Button(Me, "انصراف", DialogResult.Cancel, 120)
            Text = Data_Name
            If ShowDialog(ActiveForm) = DialogResult.OK AndAlso File_Path.Text <> "" Then
                Path = File_Path.Text
                NameDB = db_Name.Text
            End If
        End Sub

        Private Sub cmdFile_Click(sender As Object, e As EventArgs) Handles cmdFile.Click
            Using D As New OpenFileDialog With {.Filter = "*.mdf;*.bak;*.zip|*.mdf;*.bak;*.zip|*.*|*.*"}
                If D.ShowDialog(Me) = DialogResult.OK Then File_Path.Text = D.FileName
            End Using
        End Sub

    End Class

    Friend Module Dialog_Parts

        ''' <summary>A fixed dialog: the message at its top, then Fields rows of Dialog_Field, then the buttons.</summary>
        Friend Sub Dialog_Layout(ByVal F As System.Windows.Forms.Form, ByVal Message As String, Optional ByVal Fields As Integer = 0)
            F.FormBorderStyle = FormBorderStyle.FixedDialog
            F.MaximizeBox = False
            F.MinimizeBox = False
            F.StartPosition = FormStartPosition.CenterScreen
            F.RightToLeft = RightToLeft.Yes
            F.RightToLeftLayout = True
            F.ClientSize = New Size(400, 150 + 35 * Fields)
            F.Controls.Add(New System.Windows.Forms.Label With {.Text = Message, .Bounds = New Rectangle(10, 10, 380, If(Fields = 0, 90, 50))})
        End Sub

        ''' <summary>Row Row of the fields: a caption and its box, holding Value.</summary>
        Friend Sub Dialog_Field(ByVal F As System.Windows.Forms.Form, ByVal Caption As String, ByVal Box As TextBox, ByVal Value As String, ByVal Row As Integer)
            F.Controls.Add(New System.Windows.Forms.Label With {.Text = Caption, .Bounds = New Rectangle(280, 65 + 35 * Row, 110, 25)})
            Box.Bounds = New Rectangle(10, 62 + 35 * Row, 265, 25)
            Box.Text = Value
            F.Controls.Add(Box)
        End Sub

        ''' <summary>A button under the fields; Yes and OK answer Enter, the others Escape.</summary>
        Friend Sub Dialog_Button(ByVal F As System.Windows.Forms.Form, ByVal Text As String, ByVal Result As DialogResult, ByVal X As Integer)
            Dim B As New System.Windows.Forms.Button With {.Text = Text, .DialogResult = Result, .Bounds = New Rectangle(X, F.ClientSize.Height - 40, 100, 30)}
            F.Controls.Add(B)
            If Result = DialogResult.Yes OrElse Result = DialogResult.OK Then F.AcceptButton = B Else F.CancelButton = B
        End Sub

    End Module

    ''' <summary>
    ''' Checks for a newer version: stand-in for the vendor's update server, the file that
    ''' Update_Path names (a path on this machine, from the config's appSettings "Update_Path")
    ''' holds the newest version number. Load_Version_Completed tells a newer one, or "" when the
    ''' program is up to date; nothing is told while the setting or the file is missing.
    ''' </summary>
    Public Class Update_Sytetia

        Public Shared Update_Path As String = ConfigurationManager.AppSettings("Update_Path")

        Private ReadOnly App_Name As String
        Private ReadOnly My_Version As String

        Public Event Load_Version_Completed(Result_Version As String)

        Public Sub New(ByVal App_Name As String, ByVal Version As String)
            Me.App_Name = App_Name
            My_Version = Version
        End Sub

        ''' <summary>The version that the update location names; Nothing without one.</summary>
        Friend Shared Function Newest_Version() As System.Version
            Dim Last As System.Version = Nothing
            If String.IsNullOrEmpty(Update_Path) OrElse Not File.Exists(Update_Path) Then Return Nothing
            System.Version.TryParse(Trim(File.ReadAllText(Update_Path)), Last)
            Return Last
        End Function

        Public Sub Load_Version()
            Dim Last As System.Version = Newest_Version()
            If Last Is Nothing Then Exit Sub
            If Last > New System.Version(My_Version) Then
                RaiseEvent Load_Version_Completed(String.Format("نسخه جدید {0}: {1}", App_Name, Last))
            Else
                RaiseEvent Load_Version_Completed("")
            End If
        End Sub

    End Class

End Namespace
