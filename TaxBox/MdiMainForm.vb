' Main MDI-style shell: every menu entry opens its screen as a form hosted inside its own tab of
' TabControl1 through Form_Load, and From_Disposed removes that tab when the form goes away. Most
' entries open Form_List with a Table_Type that picks the table to show. On load the form sets the
' language, date and user label, and starts a timer that asks xUpdate_Sytetia for a newer version.
' Closing the window writes a logout entry and ends the whole process.
Imports ERP.Data
Imports Newtonsoft.Json
Imports TaxBox.Z_Models
Imports TaxBox.Z_Models.MVC_Classes
Imports ERP.WebService
Imports ERP.Public_CLasse
Imports ERP.Tools
Public Class MdiMainForm

    Private Const WM_SETREDRAW As Integer = 11

#Region "Load"

    ''' <summary>
    ''' Polls for updates every 10 seconds. It keeps polling until Load_Version_Completed fires,
    ''' which switches it off.
    ''' </summary>
    Private WithEvents Timer_Update As New Timer
    Dim WithEvents xUpdate_Sytetia As New ERP.Tools.Update_Sytetia("TaxBox", My.Application.Info.Version.ToString)
    Private Sub MdiMainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Timer_Update.Interval = 10000
        Timer_Update.Enabled = True
        BL_Update.Text = Nothing

        ' The language and back color are set before Load_First_MDI loads the date and user data.
        Mdl_Chang_Lang(Zen_Noe_Lang.Farsi)
        Me.BackColor = My.Settings.Form_BackColor

        TabControl1.Appearance = TabAppearance.Normal
        '____ لود اولیه فرم ایجاد تغییرات فرم اصلی
        Load_First_MDI()
        TS_UserName.Text = "کاربر: " & Public_CLasse.E_Users.Name_User
    End Sub

#End Region

#Region "فرم ها"

    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' End stops the application at once, so every open tab form goes down with it. Clicking
        ' the update label and choosing Yes also leads here.
        PM_User_Log(S_User_Log.LogTypes.Log_Out)
        End
    End Sub

    Public Function Load_First_MDI() As Boolean
        ' MeDate is kept for later screens; the dashboard passes it as its @Date parameter.
        MeDate = Public_Main.Load_Date(Now)
        Public_CLasse.E_Users.Load_Form_Class()
        ' There is no failure path, so this always returns True.
        Return True
    End Function


    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

#Region "تنظیمات"
    Private Sub MT_S_Users_Click(sender As Object, e As EventArgs) Handles MT_S_Users.Click, MT_S_Country.Click, MT_S_City.Click, MT_S_Store.Click, MT_S_Bank.Click, MT_S_POS.Click, MT_S_Cashier.Click
        ' One handler serves several menu items and chooses by the sender's Name through late
        ' binding. A sender whose name matches no case opens nothing.
        Select Case sender.name
            Case MT_S_Users.Name : Form_Load(New Form_List(Table_Type.MT_S_User))
            Case MT_S_Country.Name : Form_Load(New Form_List(Table_Type.MT_S_Country))
            Case MT_S_City.Name : Form_Load(New Form_List(Table_Type.MT_S_City))
            Case MT_S_Store.Name : Form_Load(New Form_List(Table_Type.MT_S_Store))
            Case MT_S_Bank.Name : Form_Load(New Form_List(Table_Type.MT_S_Bank))
            Case MT_S_POS.Name : Form_Load(New Form_List(Table_Type.MT_S_POS))
            Case MT_S_Cashier.Name : Form_Load(New Form_List(Table_Type.MT_S_Cashier))
        End Select
    End Sub
#End Region

    Private Sub From_Disposed(ByVal sender As Object, ByVal e As EventArgs)
        ' Tab_ID is the TabPage that Form_Load stored on the form. It is reached late-bound from
        ' the sender.
        TabControl1.TabPages.Remove(sender.Tab_ID)
        ' Mono leaves the tab that takes the removed one's place hidden.
        If TabControl1.SelectedTab IsNot Nothing Then TabControl1.SelectedTab.Show()
        ' The empty TabControl is hidden, and the next Form_Load makes it visible again.
        If TabControl1.TabPages.Count = 0 Then TabControl1.Visible = False
    End Sub
    ''' <summary>
    ''' Hosts a form inside a new tab. TopLevel must be False before the form is added to the tab's
    ''' controls, or WinForms will not accept it as a child control. Tab_ID records the tab so
    ''' From_Disposed can remove it later. In the tab the form has no title bar of its own (its Exit
    ''' button closes it), and a maximized form fills the tab.
    ''' </summary>
    Public Sub Form_Load(ByVal FRM As ERP.Tools.Form)
        TabControl1.Visible = True
        Dim NewTab As New TabPage()
        FRM.TopLevel = False
        FRM.FormBorderStyle = FormBorderStyle.None
        FRM.StartPosition = FormStartPosition.Manual
        If FRM.WindowState = FormWindowState.Maximized Then FRM.WindowState = FormWindowState.Normal : FRM.Dock = DockStyle.Fill
        FRM.Tab_ID = NewTab
        ' The form is centred in the tab control. For example, a height of 600 and a form height
        ' of 400 give a Top of 100. A form taller than the control gets a negative Top.
        FRM.Top = ((TabControl1.Height) - (FRM.Height)) / 2
        FRM.Left = (TabControl1.Width - FRM.Width) / 2
        NewTab.Controls.Add(FRM)
        NewTab.BackColor = Me.BackColor
        TabControl1.TabPages.Add(NewTab)
        TabControl1.SelectedTab = NewTab
        ' The handler is attached before Show, so a form closed by its Exit button removes its
        ' tab. In the Catch path, Dispose also raises Disposed, so From_Disposed runs and hides
        ' the control if no tabs remain.
        AddHandler FRM.Disposed, AddressOf From_Disposed
        ' If Show throws, the tab and form are taken out again and the form is disposed, so no empty
        ' tab is left behind.
        Try
            FRM.Show()
            ' The title is read after Show because the form's Load event runs on its first Show
            ' and may set Text there.
            NewTab.Text = FRM.Text
        Catch ex As Exception
            NewTab.Controls.Remove(FRM)
            TabControl1.TabPages.Remove(NewTab)
            NewTab = Nothing
            FRM.Dispose()
        End Try
    End Sub

#Region "تعاریف"
    Private Sub MT_Product_Click(sender As Object, e As EventArgs) Handles MT_P_Product.Click
        Form_Load(New Form_List(Table_Type.MT_P_Product))
    End Sub
    Private Sub MT_P_Product_Exell_Click(sender As Object, e As EventArgs) Handles MT_P_Product_Exell.Click
        Form_Load(New Form_Import_Product())
    End Sub
    Private Sub MT_P_Category_Click(sender As Object, e As EventArgs) Handles MT_P_Category.Click, MT_P_TaxCategory.Click
        Select Case sender.name
            Case MT_P_Category.Name : Form_Load(New Form_List(Table_Type.MT_P_Category))
            Case MT_P_TaxCategory.Name : Form_Load(New Form_List(Table_Type.MT_P_TaxCategory))
        End Select
    End Sub
    Private Sub MT_W_Input_Click(sender As Object, e As EventArgs) Handles MT_W_Input.Click, MT_W_Provider.Click
        Select Case sender.name
            Case MT_W_Provider.Name : Form_Load(New Form_List(Table_Type.MT_W_Provider))
            Case MT_W_Input.Name : Form_Load(New Form_List(Table_Type.MT_W_Input))
        End Select
    End Sub
#End Region




    Private Sub MT_SH_Click(sender As Object, e As EventArgs) Handles MT_Customer.Click
        Select Case sender.name
            Case MT_Customer.Name : Form_Load(New Form_List(Table_Type.MT_S_Customer))
        End Select
    End Sub

#Region "گزارشات"
    Private Sub MT_R_Products_Click(sender As Object, e As EventArgs) Handles MT_R_Products.Click, MT_R_Dashboard.Click
        Select Case sender.name
            Case MT_R_Products.Name : Form_Load(New Form_RPT_List())
            Case MT_R_Dashboard.Name
                ' Builds the query parameters for the dashboard: type 0, the session date from
                ' MeDate, and an empty @PM entry whose fourth argument is True.
                Dim PR As New ERP.Data.Data_ParametrCollection
                PR.Add("@Type", SqlDbType.SmallInt, 0)
                PR.Add("@Date", SqlDbType.Char, MeDate)
                PR.Add("@PM", SqlDbType.VarChar, "", True)
                Dim SQL_Conn As ERP.Tools.Public_MDLS.SQL_Conn
                SQL_Conn = New ERP.Tools.Public_MDLS.SQL_Conn
                ' The connection details are copied field by field from the loaded server
                ' settings, so the viewer uses the same database as the rest of the program.
                SQL_Conn.db_Server = Public_Data.WS_Data.E_Data.db_ServerName
                SQL_Conn.db_Database = Public_Data.WS_Data.E_Data.db_Name
                SQL_Conn.db_Username = Public_Data.WS_Data.E_Data.db_UserName
                SQL_Conn.db_Pass = Public_Data.WS_Data.E_Data.db_Password
                ' The viewer reads its dashboard files from the Dashboard folder under the
                ' application directory.
                Form_Load(New ERP.Tools.frm_D_Viewer(My.Application.Info.DirectoryPath + "\Dashboard\", SQL_Conn))
        End Select
    End Sub

#End Region


#Region "انبارداری"
    '_______________________________________________ انبار گردانی 
    Private Sub MT_Stock_Traking_Click(sender As Object, e As EventArgs) Handles MT_Stock_Taking.Click
    End Sub

    Private Sub MT_R_Store_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub MT_R_Maly_Click(sender As Object, e As EventArgs) Handles MT_R_Maly.Click
    End Sub
#End Region


    Private Sub MT_Faktor_Click(sender As Object, e As EventArgs) Handles MT_Faktor.Click
        Form_Load(New Form_List(Table_Type.MT_S_Faktor))
    End Sub

    Private Sub MT_P_Units_Click(sender As Object, e As EventArgs) Handles MT_P_Units.Click
        Form_Load(New Form_List(Table_Type.MT_P_Units))
    End Sub
#Region "آپدیت"

    Private Sub Timer_Update_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        ' Each tick starts another version request. Nothing stops overlapping requests until the
        ' first completion disables the timer.
        xUpdate_Sytetia.Load_Version()
    End Sub

    Private Sub xUpdate_Sytetia_Load_Version_Completed(ByVal Result_Version As String) Handles xUpdate_Sytetia.Load_Version_Completed
        ' The label shows whatever text the version check returned. It starts empty at load, so it
        ' appears only once a result arrives.
        BL_Update.Text = Result_Version
        Timer_Update.Enabled = False
    End Sub

    Private Sub Mt_ST_Update_Click(sender As Object, e As EventArgs) Handles BL_Update.Click
        Dim U As New Form_Update("TaxBox", My.Application.Info.Version.ToString, "1402/02/01")
        ' The update dialog is modal. When it returns Yes, the main form closes, which logs out
        ' and ends the process so the update can proceed.
        If U.ShowDialog(Me) = DialogResult.Yes Then
            Me.Close()
        End If
    End Sub

#End Region

    Private Sub Import_Sarresid_Click(sender As Object, e As EventArgs) Handles Import_SarresidFaktor.Click, Import_SarresidKhadamat.Click, Import_SarresidSarfasl.Click
        Select Case sender.name
            ' These three import entries pass True as the sixth Form_List argument, which none of
            ' the other entries set.
            Case Import_SarresidFaktor.Name : Form_Load(New Form_List(Table_Type.Sarresid_Faktor, , , , , True))
            Case Import_SarresidKhadamat.Name : Form_Load(New Form_List(Table_Type.Sarresid_Khadamat, , , , , True))
            Case Import_SarresidSarfasl.Name : Form_Load(New Form_List(Table_Type.Sarresid_Sarfasl, , , , , True))
        End Select
    End Sub

    Private Sub MT_S_Back_Click(sender As Object, e As EventArgs) Handles MT_S_Back.Click
        ' The backup runs directly with no form opened.
        Public_Data.WS_BackUp_Data()
    End Sub

    Private Sub MT_CustomerImport_Click(sender As Object, e As EventArgs) Handles MT_CustomerImport.Click
        Form_Load(New Form_Import_Customer)
    End Sub

#End Region

    Private Sub MT_Revoke_Click(sender As Object, e As EventArgs) Handles MT_Revoke.Click
        ' Opens the revoke list in a tab like the other Form_List entries.
        Form_Load(New Form_List(Table_Type.MT_Revoke))
    End Sub

End Class
