' Edits a single revocation record for a tax invoice, sends it to the tax system and checks the
' result. The constructor and L_Data set up the form, and the record's Send_Status decides which
' buttons show and whether fields are locked. S_Data builds a fresh W_Revoke from the controls and
' reuses the send fields held in xCls_Object. cmd_Send_Click saves, sends, saves the tracking
' number with status 4 and then inquires. InquiryReject writes the outcome status straight to the
' database by Code_Data.
Option Explicit On

Imports ERP.Data
Imports ERP.Tools
Imports TaxBox.Z_Models

Public Class Form_W_Revoke
    Private xCls_Object As New W_Revoke()
    Public ID_IDENTITY As Double
    ''' <summary>
    ''' Code_Data is stored before InitializeComponent. Send and inquiry buttons stay hidden until
    ''' L_Data picks them from the status. Setting FaktorType to index 1 fires its change handler,
    ''' which fills Olgo with two items before Olgo.SelectedIndex is set to 0.
    ''' </summary>
    Public Sub New(Optional Code_Data As Double = 0)
        MyBase.New()
        Me.Code_Data = Code_Data
        '  This call is required by the designer.
        InitializeComponent()
        cmd_Send.Visible = False
        cmd_Inquiry.Visible = False
        Me.Text = xCls_Object.Z_Caption
        Date_W_Faktor.Reset_Date(0, 0)
        FaktorType.SelectedIndex = 1
        Olgo.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Locks type, subject and store once Send_Status is 6 or more. It runs after L_Data has set
    ''' the buttons, so a record with status 7 can still be sent, but with these fields locked.
    ''' </summary>
    Private Sub Return_EN_DIS()
        If xCls_Object.Send_Status.Value < 6 Then Return
        FaktorType.Enabled = False
        Olgo.Enabled = False
        Code_Store.Enabled = False
    End Sub
#Region "Send Data in All Form"
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new record (Code_Data 0) loads nothing and keeps send and inquiry hidden.
        If Code_Data = 0 Then
        Else
            L_Data()
        End If
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        ' Does nothing and changes no buttons if the record cannot be read.
        If Not Data_Get(xCls_Object, Code_Data, Nothing, Nothing) Then Return
        FaktorType.Value = CInt(xCls_Object.FaktorType.Value_NotNull)
        Date_W_Faktor.Value = CStr(xCls_Object.Date_W_Faktor.Value_NotNull)
        ' Olgo is assigned after FaktorType. If setting FaktorType raises SelectedIndexChanged,
        ' Olgo's items are rebuilt and reset to index 0, which would otherwise overwrite the
        ' loaded subject.
        Olgo.Value = CInt(xCls_Object.Olgo.Value_NotNull)
        Code_Store.Value = CDbl(xCls_Object.Code_Store.Value_NotNull)
        Serial_For_Revoke.Value = CStr(xCls_Object.Serial_For_Revoke.Value_NotNull)
        ' 0 and 7 allow sending. 1, 4 and 8 allow only inquiry and hide saving. 2, 5, 6 and 9 hide
        ' all actions. Any other value, for example 3, shows send and save.
        Select Case Val(xCls_Object.Send_Status.Value_NotNull)
            Case 0
                cmd_Send.Visible = True
                cmd_Inquiry.Visible = False
            Case 7
                cmd_Send.Visible = True
                cmd_Inquiry.Visible = False
                Me.TabPage1.BackColor = System.Drawing.SystemColors.ButtonShadow
            Case 1, 4, 8
                cmd_Inquiry.Visible = True
                cmd_Send.Visible = False
                CmdSave.Visible = False
                CmdSave2.Visible = False
            Case 2, 5, 6, 9
                cmd_Inquiry.Visible = False
                cmd_Send.Visible = False
                CmdSave.Visible = False
                CmdSave2.Visible = False
            Case Else
                cmd_Inquiry.Visible = False
                cmd_Send.Visible = True
                CmdSave.Visible = True
                CmdSave2.Visible = True
        End Select
        Return_EN_DIS()
    End Sub
    ''' <summary>
    ''' Always saves a new W_Revoke object rather than xCls_Object. Tracking, serial and status are
    ''' copied from xCls_Object, so cmd_Send_Click must update those fields there before calling
    ''' this. Status is fixed at 1, and Date_Create is reset to Now on each save.
    ''' </summary>
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        Dim X_Revoke As New W_Revoke
        With X_Revoke
            .FaktorType.Value = FaktorType.Value
            .Date_W_Faktor.Value = Date_W_Faktor.Value
            .Olgo.Value = Olgo.Value
            .Serial_For_Revoke.Value = Serial_For_Revoke.Value
            .Send_Peygiry.Value = xCls_Object.Send_Peygiry.Value
            .Send_Serial.Value = xCls_Object.Send_Serial.Value
            .Send_Status.Value = xCls_Object.Send_Status.Value
            .Status.Value = 1
            .Code_Store.Value = Code_Store.Value
            .Code_User.Value = E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = PM_Save_Setting()
        End With
        Result = Data_Set(X_Revoke, Code_Data, Nothing, ID_IDENTITY)
    End Sub
    Private Sub Form_Z_Save(IS_Close As Boolean) Handles Me.Z_Save
        ' Saving stops unless the serial to revoke passes its control's own validation.
        If Not Serial_For_Revoke.Check_Validate(Nothing) Then Return
        S_Data_Public(IS_Close)
    End Sub
#End Region
    Private Sub FaktorType_SelectedIndexChanged(Sender As Object, e As EventArgs) Handles FaktorType.SelectedIndexChanged
        ' Olgo's item order matters, because cmd_Send_Click passes Olgo.SelectedIndex to
        ' Revoke_Faktor. Index 0 offers six subjects and index 1 offers two.
        Olgo.Items.Clear()
        Select Case FaktorType.SelectedIndex
            Case 0
                Olgo.Items.Add("1 - فروش")
                Olgo.Items.Add("2 - طلا،جواهر و پلاتین")
                Olgo.Items.Add("3 - فروش ارزی")
                Olgo.Items.Add("4 - قراردا پیمانکاری")
                Olgo.Items.Add("5 - بلیت هواپیما")
                Olgo.Items.Add("6 - صادرات")
            Case 1
                Olgo.Items.Add("1 - فروش")
                Olgo.Items.Add("2 - طلا،جواهر و پلاتین")
        End Select
        Olgo.SelectedIndex = 0
    End Sub
    Private Sub cmd_Inquiry_Click(sender As Object, e As EventArgs) Handles cmd_Inquiry.Click
        Dim X_Store As New S_Store
        If Not Data_Get(X_Store, Code_Store.Value, Nothing, Nothing) Then Return
        If X_Store.PrivateKey.Value = Nothing Then
            PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید", Public_Error.Msg_Type.Hoshdar, "", Public_Error.MSG_Button_Type.Pish_Farz)
            Return
        End If
        ' The service client needs the store's private key, server URL and tax ID, so the key
        ' check above must come first.
        Dim Taxcollect = New TaxBox.Z_TaxCollecting(X_Store.PrivateKey.Value, X_Store.TaxServerURL.Value, X_Store.TaxID.Value)
        ' Only Case Else exists, so every status runs the inquiry.
        Select Case xCls_Object.Send_Status.Value
            Case Else
                IS_Save = InquiryReject(Taxcollect, xCls_Object.Send_Peygiry.Value)
        End Select
        If IS_Save Then
            Me.DialogResult = DialogResult.Yes
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes the status straight to the database: 5 when the inquiry accepts, 4 for PROGRESS_IN
    ''' or NOT_FOUND, and 3 for any other text. Only the error case returns False and keeps the form
    ''' open.
    ''' </summary>
    Function InquiryReject(Z_Send As Z_TaxCollecting, Send_Peygiry As String) As Boolean
        Dim Inquiry_Result As String = Nothing
        ' Inquiry_Result is the value the branches test. Nothing counts as success, and the
        ' returned string is unused. X_Param is passed empty.
        Dim Result As String = Z_Send.InquiryByReferenceId(Send_Peygiry, Inquiry_Result)
        Dim X_Param = New Data_ParametrCollection
        Select Case Inquiry_Result
            Case Nothing
                Dim SQL = xCls_Object.SQL_Update_Status(Code_Data, Z_Models.MVC_Classes.Status_Type.Ebtal)
                Data_Data_PR(SQL, X_Param, 0)
                PM_MsgBox("ارسال به سامانه با موفقیت انجام شد", Public_Error.Msg_Type.Etelaat, "", Public_Error.MSG_Button_Type.Pish_Farz)
                Return True
            Case "PROGRESS_IN"
                Dim SQL = xCls_Object.SQL_Update_Status(Code_Data, 4)
                Data_Data_PR(SQL, X_Param, 0)
                PM_MsgBox("سامانه مشغول است - دوباره استعلام کنید", Public_Error.Msg_Type.Hoshdar, "", Public_Error.MSG_Button_Type.Pish_Farz)
                Return True
            Case "NOT_FOUND"
                Dim SQL = xCls_Object.SQL_Update_Status(Code_Data, 4)
                Data_Data_PR(SQL, X_Param, 0)
                PM_MsgBox("NOT_FOUND" & vbCrLf &
                          "اطلاعات در سامانه دارایی وجود ندارد" & vbCrLf &
                          "کارپوشه را چک کنید، بعضی مواقع ممکن است 24 ساعت زمان ببرد" & vbCrLf &
                          "در صورت عدم وجود در کارپوشه دوباره ارسال کنید" & vbCrLf, Public_Error.Msg_Type.Hoshdar, "", Public_Error.MSG_Button_Type.Pish_Farz)
                Return True
            Case Else
                Dim SQL = xCls_Object.SQL_Update_Status(Code_Data, 3)
                Data_Data_PR(SQL, X_Param, 0)
                PM_MsgBox("خطا: " & Inquiry_Result, Public_Error.Msg_Type.Khata, "", Public_Error.MSG_Button_Type.Pish_Farz)
                Return False
        End Select
    End Function
    Private Sub cmd_Send_Click(sender As Object, e As EventArgs) Handles cmd_Send.Click
        Dim Result As Boolean
        Dim X_ID_Identity As Double
        ' The form is saved before sending, so the database holds what is sent. A failed save
        ' stops the send.
        S_Data(X_ID_Identity, Result)
        If Not Result Then Return
        Dim X_Store As New S_Store
        If Not Data_Get(X_Store, Code_Store.Value, Nothing, Nothing) Then Return
        If X_Store.PrivateKey.Value = Nothing Then
            PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید", Public_Error.Msg_Type.Hoshdar, "", Public_Error.MSG_Button_Type.Pish_Farz)
            Return
        End If
        Dim Taxcollect = New TaxBox.Z_TaxCollecting(X_Store.PrivateKey.Value, X_Store.TaxServerURL.Value, X_Store.TaxID.Value)
        ' Nothing is sent unless the user answers Yes.
        If PM_MsgBox("ایا مایل به ارسال اطلاعات به سامانه جامع مودیان مالیاتی هستید؟", Public_Error.Msg_Type.Soal, "", Public_Error.MSG_Button_Type.Pish_Farz) <> MsgBoxResult.Yes Then Return
        Dim Send_Message As String = Nothing
        Dim Send_Serial As String = Nothing
        ' Code_Data goes to the service as the record's identifier. Send_Serial and Send_Message
        ' are filled by the call, and a Nothing tracking number means failure, with Send_Message
        ' shown.
        Dim Send_Peygiry = Taxcollect.Revoke_Faktor(X_Store.TaxID.Value,
                                       X_Store.Code_Eghtesadi.Value,
                                       Olgo.SelectedIndex, FaktorType.SelectedIndex, Code_Data,
                                       Date_W_Faktor.Value, Serial_For_Revoke.Value, Send_Serial, Send_Message)
        If Send_Peygiry = Nothing Then
            PM_MsgBox(Send_Message, Public_Error.Msg_Type.Khata, "", Public_Error.MSG_Button_Type.Pish_Farz)
            Return
        End If
        xCls_Object.Send_Peygiry.Value = Send_Peygiry
        xCls_Object.Send_Serial.Value = Send_Serial
        ' Status 4 and the tracking number are saved before the inquiry. If the inquiry fails, the
        ' record reopens in the inquiry-only state of L_Data.
        xCls_Object.Send_Status.Value = 4
        S_Data(X_ID_Identity, Result)
        If Not Result Then Return
        PM_MsgBox("ارسال اولیه به سامانه انجام شد", Public_Error.Msg_Type.Etelaat, "", Public_Error.MSG_Button_Type.Pish_Farz)
        xCls_Object.Send_Peygiry.Value = Send_Peygiry
        ' Blocks the UI thread for 3 seconds so the service can register the revocation before it
        ' is queried.
        Threading.Thread.Sleep(3000)
        IS_Save = InquiryReject(Taxcollect, Send_Peygiry)
        If IS_Save Then
            Me.DialogResult = DialogResult.Yes
            Me.Close()
        Else
            ' Matches the button layout L_Data uses for statuses 1, 4 and 8, so the user can retry
            ' with Inquiry without resending.
            cmd_Inquiry.Visible = True
            cmd_Send.Visible = False
            CmdSave.Visible = False
            CmdSave2.Visible = False
        End If
    End Sub
End Class
