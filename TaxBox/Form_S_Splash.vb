' Splash form that fades in, then runs a numbered startup sequence, one step per timer tick,
' updating a progress bar and status label. ID_Order holds the next step. Timer1 starts the
' sequence once opacity reaches 1, and each Load_Main call creates a fresh timer whose handler
' runs the following step. The sequence ends either in an automatic command-line login or in a
' slide-in login panel. Failed checks in steps 0 and 1, and any exception, end the process.
Imports System.Threading
Public NotInheritable Class Form_S_Splash


    ''' <summary>
    ''' Counts failed logins; only the third failure triggers the tray action.
    ''' </summary>
    Public ErrTry As Integer
    Dim ID_Order As Integer
    Sub New()
        InitializeComponent()
        Me.Version.Text = My.Application.Info.Version.ToString
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Form clamps Opacity at 1, so the equality is reached after about 20 ticks despite
        ' floating rounding.
        Me.Opacity += 0.05
        If Me.Opacity = 1 Then
            Timer1.Enabled = False
            Load_Main(ID_Order)
        End If
    End Sub
    Private Sub xTimer_Tick(ByVal Sender As Object, ByVal e As System.EventArgs)
        ' Each step's timer is used once and disabled; the next step creates its own.
        Sender.enabled = False
        Sender = Nothing
        Load_Main(ID_Order)
    End Sub
    Private Function Load_Main(ByVal ID_Load As Integer) As Boolean
        Dim MSG_00 As String = Nothing
        Try
            ' Steps 2, 3 and 5 to 8 only set a status message.
            Select Case ID_Load
                Case 0
                    If Public_Data.Data_Check_First = False Then End
                    MSG_00 = "در حال دریافت تنظیمات فایل"
                Case 1
                    If Public_Main.Setting_First_Load = False Then End
                    If Not Public_Data.Data_Check_Version(My.Application.Info.Version.ToString) Then End
                Case 2
                    MSG_00 = "در حال اجرای بروزرسانی بانک اطلاعاتی"
                Case 3
                    MSG_00 = "در حال بروزرسانی تاریخ"
                Case 4
                    Public_Main.PM_Date_Sync()
                    Public_Main.MeDate = ERP.Public.Public_Main.PM_Date
                    MSG_00 = "در حال بررسی قفل سخت افزاری"
                Case 5
                    MSG_00 = "در حال بررسی پشتیبانگیری"
                Case 6
                    MSG_00 = "در حال بررسی دسترسی سریع"
                Case 7
                    MSG_00 = "در حال بررسی پیامک هوشمند"
                Case 8
                    MSG_00 = "در حال بررسی فرامین فایل"
                Case 9
                    ' For a command line such as "x&U,name,pass", the second part starts with "U"
                    ' and its comma fields 1 and 2 are checked as user name and password. If that
                    ' check fails, startup falls through to the login panel.
                    Dim ComLine() As String = Split(Command, "&")
                    If ComLine.Length > 1 Then
                        If Strings.Left(ComLine(1), 1) = "U" Then
                            Dim UDA() As String = Split(ComLine(1), ",")
                            If Public_Main.PM_User_Check(UDA(1), UDA(2)) Then
                                MdiMainForm.Show()
                                Me.Close()
                                Return True
                            End If
                        End If
                    End If
                    MSG_00 = "در حال اجرای نرم افزار"

                Case 10
                    ' Places the panel just off the left edge so Timer3 can slide it in.
                    PnlUser.Left = -PnlUser.Width
                    PnlUser.Visible = True
                    Timer3.Enabled = True
                    ProgressBar1.Visible = False
                    lblPRG.Visible = False
                Case 11
                    ' Returns before scheduling another timer, which ends the chain.
                    Return True
            End Select
            ' The bar value equals the step number, so its Maximum must be at least 10.
            Me.ProgressBar1.Value = ID_Load
            Me.lblPRG.Text = " ... " & MSG_00
            Thread.Sleep(50)
            ID_Order += 1
            Dim NextTimer As New System.Windows.Forms.Timer()
            AddHandler NextTimer.Tick, AddressOf xTimer_Tick
            NextTimer.Interval = 10
            NextTimer.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message)
            End
        End Try
    End Function

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        If TextBoxUserName.Check_Validate(Nothing) = False Then Exit Sub
        If TextBoxPass.Check_Validate(Nothing) = False Then Exit Sub

        If Public_Main.PM_User_Check(TextBoxUserName.Value, TextBoxPass.Value) Then
            MdiMainForm.Show()
            Me.Close()
        Else
            Public_Main.PM_EmptyError(TextBoxPass, "امنيت برنامه", "اطلاعات ورود اشتباه است", 2500, ToolTipIcon.[Error])
            ErrTry += 1
            If ErrTry = 3 Then
                Public_Main.PM_User_Tray_Max()
            End If
        End If
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        ' Moves 5 pixels per tick and stops once Left exceeds 12. The stopping tick still adds its
        ' 5.
        If PnlUser.Left > 12 Then
            Timer3.Enabled = False
            TextBoxUserName.Focus()
        End If
        PnlUser.Left += 5
    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs)
        sender.SelectAll()
        ' Focusing the password box makes Enter press cmdOK.
        If sender.name = TextBoxPass.Name Then
            Me.AcceptButton = cmdOK
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        End
    End Sub
End Class
