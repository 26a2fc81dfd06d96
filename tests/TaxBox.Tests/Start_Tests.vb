Imports TaxBox
Imports TaxBox.Z_Models.MVC_Classes

''' <summary>The start-up through the splash: its steps on the database, then the login panel.</summary>
Public Class Splash_Tests
    Inherits Program_Test

    ''' <summary>
    ''' Signing in is skipped so the splash's own login panel does the sign-in.
    ''' </summary>
    Public Sub New()
        MyBase.New(Sign_In:=False)
    End Sub

    <Fact>
    Public Sub The_splash_runs_its_steps_refuses_a_wrong_password_and_opens_the_main_window()
        Dim Splash As New Form_S_Splash
        Splash.Show()
        ' Pumps in 100 ms steps, at most 100 times. It stops once the login panel shows and Timer3
        ' has stopped.
        For i As Integer = 1 To 100
            Pump(100)
            If Splash.PnlUser.Visible AndAlso Not Splash.Timer3.Enabled Then Exit For
        Next
        Assert.True(Splash.PnlUser.Left > 12)

        Splash.TextBoxUserName.Value = "admin"
        Splash.TextBoxPass.Value = "wrong"
        Splash.cmdOK.PerformClick()
        ' A wrong password is counted in ErrTry and opens no main window.
        Assert.Equal(1, Splash.ErrTry)
        Assert.Empty(Application.OpenForms.OfType(Of MdiMainForm))

        Splash.TextBoxPass.Value = "admin"
        Splash.cmdOK.PerformClick()
        Pump()
        ' The right password disposes the splash and opens exactly one main window, whose label
        ' names the seeded administrator.
        Assert.True(Splash.IsDisposed)
        Assert.Equal("کاربر: مدیر سیستم", Application.OpenForms.OfType(Of MdiMainForm).Single().TS_UserName.Text)
        ' No clock question (the server's time is this machine's) and no error on the way.
        Assert.Empty(Messages)
    End Sub
End Class

Public Class Start_Tests
    Inherits Program_Test

    ''' <summary>
    ''' Each test gets a fresh main window, created after the base class has signed in.
    ''' </summary>
    Private ReadOnly Main As New MdiMainForm

    Public Sub New()
        Main.Show()
        Pump()
    End Sub

    ''' <summary>
    ''' Single fails the test unless the tab holds exactly one list.
    ''' </summary>
    Private Function List_In(ByVal Tab As TabPage) As Form_List
        Return Tab.Controls.OfType(Of Form_List).Single()
    End Function

    <Fact>
    Public Sub Menu_items_open_their_lists_in_tabs_and_a_closed_list_takes_its_tab_away()
        ' Two menu items give two tabs. The last opened, the invoices, is the selected one.
        Main.MT_P_Product.PerformClick()
        Main.MT_Faktor.PerformClick()
        Pump()
        Assert.Equal(2, Main.TabControl1.TabPages.Count)
        Dim Invoices As Form_List = List_In(Main.TabControl1.SelectedTab)
        ' The list fills its tab, with its bar of buttons inside.
        Assert.Equal(Main.TabControl1.SelectedTab.ClientRectangle, Invoices.Bounds)
        Assert.True(Invoices.ClientRectangle.Contains(Invoices.GroupBox1.Bounds))

        ' Closing the first list removes its tab and moves the selection to the invoices' tab.
        Main.TabControl1.SelectedIndex = 0
        List_In(Main.TabControl1.SelectedTab).CmdExit.PerformClick()
        Pump()
        Assert.Same(Invoices.Tab_ID, Main.TabControl1.SelectedTab)
        Assert.True(Invoices.Tab_ID.Visible)

        ' Closing the last list leaves no tab and hides the tab control.
        Invoices.CmdExit.PerformClick()
        Pump()
        Assert.Equal(0, Main.TabControl1.TabPages.Count)
        Assert.False(Main.TabControl1.Visible)
    End Sub

    <Fact>
    Public Sub A_table_without_an_access_entry_opens_and_one_without_the_list_right_leaves_no_tab_and_one_without_the_print_right_shows_no_print()
        ' Edits the rights list loaded in the base constructor. Entries are found by each table's
        ' form name from Load_Class.
        Dim Access = Public_CLasse.E_Users.Z_Form_Access
        Access.RemoveAll(Function(A) A.Name = MVC_MDLS.Load_Class(Table_Type.MT_P_Product).Z_Name_Form)
        Access.First(Function(A) A.Name = MVC_MDLS.Load_Class(Table_Type.MT_S_Country).Z_Name_Form).IS_List = False
        Access.First(Function(A) A.Name = MVC_MDLS.Load_Class(Table_Type.MT_S_Faktor).Z_Name_Form).IS_Print = False

        Main.MT_P_Product.PerformClick()
        Main.MT_S_Country.PerformClick()
        Pump()
        ' Products, with no entry, open one tab with the New button shown. Countries, with the
        ' list right taken away, open none.
        Assert.Equal(1, Main.TabControl1.TabPages.Count)
        Assert.True(List_In(Main.TabControl1.SelectedTab).CmdNew.Visible)
        Main.MT_Faktor.PerformClick()
        Pump()
        Assert.False(List_In(Main.TabControl1.SelectedTab).cmdPrint.Visible)
    End Sub
End Class
