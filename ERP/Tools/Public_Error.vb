Imports System.IO

Namespace Tools

    ''' <summary>Messages, error boxes and the error log.</summary>
    Public Module Public_Error

        ''' <summary>The kind of a message; the question kinds (4) ask Yes or No.</summary>
        Public Enum Msg_Type
            ''' <summary>
            ''' Several names share each value: Information, Infrmation and Etelaat are all 0.
            ''' Form_Msg matches on the value, so any of these names gives the same icon and title.
            ''' </summary>
            Information = 0
            Infrmation = 0
            Etelaat = 0
            [Error] = 1
            Err = 1
            Khata = 1
            Warning = 2
            Hoshdar = 2
            ''' <summary>
            ''' Form_Msg gives Exit_Error the same icon and title as an error. Nothing in this
            ''' module treats it differently.
            ''' </summary>
            Exit_Error = 3
            ''' <summary>
            ''' Only the value 4 makes Form_Msg show Yes and No buttons. Question, Soal and Yes_No
            ''' are all that value.
            ''' </summary>
            Question = 4
            Soal = 4
            Yes_No = 4
        End Enum

        ''' <summary>The buttons of a message that is not a question.</summary>
        Public Enum MSG_Button_Type
            Pish_Farz = 0
            OK = 1
        End Enum

        ''' <summary>
        ''' Shows Txt in the program's colours and returns the button pressed: Yes or No for a
        ''' question, Ok otherwise.
        ''' </summary>
        Public Function PM_MsgBox(ByVal Txt As String, ByVal Noe As Msg_Type, ByVal Caption As String, ByVal xNoe_Button As MSG_Button_Type,
                                  ByVal Form_BackColor As Color, ByVal Cmd_BackColor As Color) As MsgBoxResult
            ' The owner is whatever form is active, and CenterParent places the box over it. Using
            ' disposes the box once ShowDialog returns.
            Using F As New Form_Msg(Txt, Noe, Caption, Form_BackColor, Cmd_BackColor)
                F.ShowDialog(System.Windows.Forms.Form.ActiveForm)
                ' Result holds the default set in Form_Msg's constructor (No for a question, Ok
                ' otherwise) unless a button changed it. Closing the box from its title bar
                ' therefore returns that default.
                Return F.Result
            End Using
        End Function

        ''' <summary>Logs a VB error (Err) and, with IsMSG, shows it. ErrorText receives the text.</summary>
        Public Function PM_Error_Box(ByVal xError As ErrObject, ByVal Form_Name As String, ByVal sender As String,
                                     ByVal IsMSG As Boolean, ByRef ErrorText As String) As DialogResult
            ' For example, Form_Name "FrmA", sender "CmdSave" and error 13 with description "Type
            ' mismatch" give "FrmA - CmdSave: (13) Type mismatch".
            ErrorText = String.Format("{0} - {1}: ({2}) {3}", Form_Name, sender, xError.Number, xError.Description)
            Return Error_Show(ErrorText, IsMSG)
        End Function

        ''' <summary>Logs an exception and, with IsMSG, shows it. ErrorText receives the text.</summary>
        Public Function PM_Error_Box(ByVal xError As Exception, ByVal Form_Name As String,
                                     ByVal IsMSG As Boolean, ByRef ErrorText As String) As DialogResult
            ' ErrorText is set before logging, so the caller gets the text even when IsMSG is
            ' False.
            ErrorText = Form_Name & ": " & xError.Message
            Return Error_Show(ErrorText, IsMSG)
        End Function

        ''' <summary>
        ''' This overload has no form name. It logs the bare message and always shows it.
        ''' </summary>
        Public Function PM_Error_Box(ByVal ex As Exception) As DialogResult
            Return Error_Show(ex.Message, True)
        End Function

        Private Function Error_Show(ByVal Text As String, ByVal IsMSG As Boolean) As DialogResult
            ' Every error line goes to Error.log, which PM_Save_Log places in the Log folder
            ' beside the program. The line is written before the modal box appears.
            PM_Save_Log("Error.log", Text)
            If IsMSG Then PM_MsgBox(Text, Msg_Type.Error, "", MSG_Button_Type.OK, SystemColors.Control, SystemColors.Control)
            ' The return is always OK, whichever button was pressed and whether or not a box was
            ' shown.
            Return DialogResult.OK
        End Function

        ''' <summary>
        ''' Appends a dated line to File_Name; a bare name is a file of the Log folder beside the
        ''' program.
        ''' </summary>
        Public Sub PM_Save_Log(ByVal File_Name As String, ByVal StringLog As String)
            Dim P As String = File_Name
            ' A relative name such as "Error.log" becomes BaseDirectory\Log\Error.log. A rooted
            ' path is used as it stands, and its folder is created if it is missing.
            If Not Path.IsPathRooted(P) Then P = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Log", P)
            ' IO and access failures are swallowed, so a log that cannot be written never
            ' interrupts the caller. Any other exception still propagates.
            Try
                ' CreateDirectory does nothing when the folder already exists, so it is safe to
                ' call on every write.
                Directory.CreateDirectory(Path.GetDirectoryName(P))
                File.AppendAllText(P, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & StringLog & Environment.NewLine)
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
        End Sub

    End Module

    ''' <summary>The message box of PM_MsgBox.</summary>
    Friend Class Form_Msg
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Set in the constructor to the answer given when no button is pressed, and replaced by
        ''' the clicked button's result.
        ''' </summary>
        Public Result As MsgBoxResult

        Public Sub New(ByVal Txt As String, ByVal Noe As Msg_Type, ByVal Caption As String, ByVal Back_Color As Color, ByVal Cmd_Color As Color)
            Dim Question As Boolean = Noe = Msg_Type.Question
            Dim Ico As Icon = SystemIcons.Information
            Dim Title As String = "پیام"
            Select Case Noe
                Case Msg_Type.Error, Msg_Type.Exit_Error : Ico = SystemIcons.Error : Title = "خطا"
                Case Msg_Type.Warning : Ico = SystemIcons.Warning : Title = "هشدار"
                Case Msg_Type.Question : Ico = SystemIcons.Question : Title = "سوال"
            End Select
            ' An empty Caption falls back to the title chosen for the message kind above.
            Text = If(Caption = "", Title, Caption)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterParent
            RightToLeft = RightToLeft.Yes
            RightToLeftLayout = True
            ' Color.Empty keeps the form's default colour. The SystemColors.Control that
            ' Error_Show passes is not empty, so it is applied.
            If Not Back_Color.IsEmpty Then BackColor = Back_Color
            ClientSize = New Size(420, 150)

            Dim Pic As New PictureBox With {.Image = Ico.ToBitmap(), .SizeMode = PictureBoxSizeMode.CenterImage, .Bounds = New Rectangle(10, 20, 48, 48)}
            ' The label has fixed bounds of 344 by 90. Longer text wraps inside that area and does
            ' not enlarge the box.
            Dim Lbl As New System.Windows.Forms.Label With {.Text = Txt, .Bounds = New Rectangle(66, 12, 344, 90), .TextAlign = ContentAlignment.MiddleLeft}
            Controls.Add(Pic)
            Controls.Add(Lbl)
            If Question Then
                Dim Yes = Add_Button("بله", MsgBoxResult.Yes, 10, Cmd_Color)
                Dim No = Add_Button("خیر", MsgBoxResult.No, 120, Cmd_Color)
                ' Enter presses Yes and Esc presses No.
                AcceptButton = Yes
                CancelButton = No
                ' No is the default, so closing a question any other way counts as No.
                Result = MsgBoxResult.No
            Else
                ' There is only an accept button and no CancelButton, so Enter confirms and Esc
                ' does nothing.
                AcceptButton = Add_Button("تایید", MsgBoxResult.Ok, 10, Cmd_Color)
                Result = MsgBoxResult.Ok
            End If
        End Sub

        Private Function Add_Button(ByVal Txt As String, ByVal R As MsgBoxResult, ByVal X As Integer, ByVal Back_Color As Color) As System.Windows.Forms.Button
            ' Buttons sit at height 110 in the 420 by 150 client area, one at X 10 and one at X
            ' 120. RightToLeftLayout mirrors them to the right-hand side.
            Dim B As New System.Windows.Forms.Button With {.Text = Txt, .Bounds = New Rectangle(X, 110, 100, 30)}
            If Not Back_Color.IsEmpty Then B.BackColor = Back_Color
            ' Each lambda captures its own R. A click stores that answer and closes the box, which
            ' ends ShowDialog in PM_MsgBox.
            AddHandler B.Click, Sub()
                                    Result = R
                                    Close()
                                End Sub
            Controls.Add(B)
            Return B
        End Function

    End Class

End Namespace
