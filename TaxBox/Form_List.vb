' Shows the records of one table type in a grid dialog. It can be used to browse and maintain
' records, or as a picker that returns one code or a checked list of codes to the caller through
' ByRef parameters. The constructor sets button visibility from the table's model flags and the
' user's access rights, and in select mode it shows itself modally and copies the result back. SMA
' reloads the grid and adds per-type options and row colours. New, edit, delete and the option
' buttons act on the code in the current row, then call SMA so the grid shows the change.
Imports ERP.Public.EMVC
Imports ERP.Tools
Imports ERP.Tools.Public_Users
Imports TaxBox.Z_Models.MVC_Classes
Imports ERP.Public.EMVC.Table_Type

Public Class Form_List
    Inherits Form

    ''' <summary>
    ''' Table type chosen by the caller. Every Select Case below branches on it to pick the edit
    ''' form, the extra buttons, the delete rules and the report.
    ''' </summary>
    Dim Noe_Form As Table_Type

    ''' <summary>
    ''' Model object loaded for Noe_Form. It supplies the caption and the feature flags, and it is
    ''' the object passed to the grid loader and to Data_Delete.
    ''' </summary>
    Dim xCls_Object As ERP.Public.EMVC

#Region "Empty List"

    ''' <summary>
    ''' Single-select result. cmdSelect_Click fills it from the current row, and the constructor
    ''' copies it to the caller's ByRef Code_Data.
    ''' </summary>
    Dim Code_Data As Double
    Dim Code_Master As Double

    ''' <summary>
    ''' Multi-select results: codes from grid column 1 and names from column 2. They are handed back
    ''' through the matching ByRef parameters.
    ''' </summary>
    Dim Code_Data_List As New List(Of Long)
    Dim Data_Name_List As New List(Of String)

    ''' <summary>
    ''' Codes to pre-check whenever the grid is reloaded. If it is Nothing, SMA checks no rows.
    ''' </summary>
    Dim Check_List As New List(Of Long)

    Private Z_SQL_Option As String
    Private IS_View_Only As Boolean
    Private IS_Multi_Select As Boolean

#End Region

    ''' <summary>
    ''' Grid column that holds a row's code. In multi-select mode it moves from 0 to 1, and every
    ''' CurrentValue(Col_Code) read in this class follows it.
    ''' </summary>
    Dim Col_Code As Integer = 0
    ''' <summary>
    ''' Access rights for this model, or Nothing when the user has no entry for it. Nothing is
    ''' treated as full access wherever it is tested.
    ''' </summary>
    Private Form_Access As Form_Access
    Public Sub New(ByVal Noe_Form As Table_Type, Optional ByVal IS_Select As Boolean = False _
                  , Optional ByRef Code_Data As Double = 0, Optional ByVal Z_SQL_Option As String = Nothing _
                  , Optional ByVal Code_Master As Double = 0 _
                  , Optional ByVal IS_View_Only As Boolean = False _
                  , Optional ByVal IS_Multi_Select As Boolean = False _
                  , Optional ByRef Code_Data_List As List(Of Long) = Nothing _
                  , Optional ByRef Data_Name_List As List(Of String) = Nothing)
        ' Move Data
        Me.Noe_Form = Noe_Form
        Me.Code_Master = Code_Master
        Me.Z_SQL_Option = Z_SQL_Option
        Me.IS_View_Only = IS_View_Only
        Me.IS_Multi_Select = IS_Multi_Select

        ' The incoming ByRef list is kept as the pre-check set before the parameter is reassigned
        ' with the results further down.
        Check_List = Code_Data_List
        xCls_Object = MVC_MDLS.Load_Class(Noe_Form)
        If IS_Multi_Select Then
            Col_Code = 1
        End If

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.Text = xCls_Object.Z_Caption
        Me.BackColor = My.Settings.Form_BackColor


        ' In view-only mode every action button is hidden, whatever the model flags say.
        If Not IS_View_Only Then
            cmdVOIP.Visible = xCls_Object.IS_VOIP
            cmdSMS.Visible = xCls_Object.IS_SMS
            cmdPrint.Visible = xCls_Object.IS_Print
            cmdEmail.Visible = xCls_Object.IS_EMail
            CmdEdit.Visible = xCls_Object.IS_Editable
        Else
            cmdVOIP.Visible = False
            cmdSMS.Visible = False
            cmdPrint.Visible = False
            cmdEmail.Visible = False
            CmdEdit.Visible = False
            CmdNew.Visible = False
            cmdSelect.Visible = False
            cmdDelete.Visible = False
        End If
        ' Runs after the view-only block, so the Select button follows IS_Select even in view-only
        ' mode.
        cmdSelect.Visible = IS_Select
        ' Access rights can only hide buttons here; they never show a button that the earlier
        ' steps hid.
        Form_Access = Public_CLasse.E_Users.Check_User_Access(xCls_Object)
        If Not IsNothing(Form_Access) Then
            If Form_Access.IS_Delete = False Then cmdDelete.Visible = False
            If Form_Access.IS_New = False Then CmdNew.Visible = False
            If Form_Access.IS_Edit = False Then CmdEdit.Visible = False
            If Form_Access.IS_List = False Then MSH.Visible = False
            If Form_Access.IS_Print = False Then cmdPrint.Visible = False
        End If

        ' Without list rights the form is disposed here, before any selection dialog can be shown. A
        ' table with no access entry opens as its table type allows.
        If Form_Access IsNot Nothing AndAlso Form_Access.IS_List = False Then
            Me.Dispose()
            Exit Sub
        Else
            MSH.BGNT.Visible = False
            MSH.TOPCOUNT.Visible = True
            If Form_Access Is Nothing OrElse Form_Access.IS_List Then MSH.TOPCOUNT.SelectedIndex = 2
        End If

        MSH.Z_Resize_Auto(0)
        ' XDIAL stays No when the form is not used as a picker. In that case the caller shows the
        ' form itself and nothing is copied back.
        Dim XDIAL = Windows.Forms.DialogResult.No
        If IS_Select Then
            XDIAL = ShowDialog()
            If XDIAL = Windows.Forms.DialogResult.Yes Then
                ' In multi-select mode Code_Data is only a flag: 1 means lists were returned. For
                ' example, checking three rows gives Code_Data = 1, and the three codes are in
                ' Code_Data_List.
                Code_Data = If(IS_Multi_Select, 1, Me.Code_Data)
                Code_Data_List = Me.Code_Data_List
                Data_Name_List = Me.Data_Name_List

            Else
                ' When the dialog closes without Yes, results already gathered are still returned.
                ' If nothing was gathered, the caller's values stay as they were.
                If IS_Multi_Select Then
                    If Me.Code_Data_List IsNot Nothing AndAlso Me.Code_Data_List.Count > 0 Then
                        Code_Data_List = Me.Code_Data_List
                        Data_Name_List = Me.Data_Name_List
                        Code_Data = 1
                    End If
                Else
                    If Me.Code_Data > 0 Then
                        Code_Data = Me.Code_Data
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Form_List_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Form_Access IsNot Nothing AndAlso Form_Access.IS_List = False Then
            Public_Main.PM_MsgBox("شماره اجاره مشاهده این فرم را ندارد", Public_Error.Msg_Type.Warning, "", Public_Error.MSG_Button_Type.OK)
            Me.Close()
        End If
        ' The option menu items are synced here only when the grid has rows. CMS_MSH_Opening syncs
        ' them again each time the menu opens.
        If MSH.RowCount > 0 Then
            MSH.Grid.Focus()
            MSH.Grid.Select()
            ToolStripSeparator1.Visible = cmdOption1.Visible
            TMI_OPTION1.Visible = cmdOption1.Visible
            TMI_OPTION1.Text = cmdOption1.Text

            TMI_OPTION2.Visible = cmdOption2.Visible
            TMI_OPTION2.Text = cmdOption2.Text

        End If

    End Sub
    ''' <summary>
    ''' The grid raises Z_SMA when it needs its data loaded, and SMA fills it.
    ''' </summary>
    Private Sub MSH_Z_SMA() Handles MSH.Z_SMA
        SMA()
    End Sub
    Private Sub frm_MSH_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' In picker mode with an empty search box, focus goes to the search box so the user can
        ' type at once. Otherwise focus goes to the grid, if it has rows.
        If cmdSelect.Visible And MSH.txt_Find.Text = "" Then
            MSH.Focus()
            MSH.txt_Find.Focus()
        Else
            If MSH.RowCount > 0 Then
                MSH.Grid.Focus()
                MSH.Grid.Select()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reloads the grid and then reapplies all per-type settings. It runs after every change, so
    ''' anything set here overrides the visibility that the constructor set.
    ''' </summary>
    Private Sub SMA()
        ' Extra field names passed as the last argument to SMA_Classes. Only P_Product adds one.
        Dim Search_Fild_List As New List(Of String)
        Select Case Noe_Form
            Case P_Product
                Search_Fild_List.Add("DATE_CREATE")
        End Select
        Public_SMA.SMA_Classes(MSH, xCls_Object, Z_SQL_Option, Nothing, IS_Multi_Select, Search_Fild_List)
        ' The pre-check set is reapplied after each reload, because reloading rebuilds the rows.
        If Check_List IsNot Nothing Then
            MSH.SetCheckInGrid(Check_List)
        End If
        ' Both option buttons are reset on every reload, so only the case below that matches the
        ' table type shows them.
        cmdOption1.Visible = False
        cmdOption2.Visible = False
        MSH.Z_Format_Auto()
        Select Case Noe_Form
            Case W_Faktor
                ' Column 9 holds the status text for this table type. Each Z_Row_Style call
                ' colours the rows whose status equals one fixed value.
                Dim Col_Status As Integer = 9
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "خطا", 0, Col_Status, Color.Maroon, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "ارسال موقت", 0, Col_Status, Color.Yellow, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "موفق", 0, Col_Status, Color.Green, Nothing)

                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "در حال ابطال", 0, Col_Status, Color.LightPink, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "ابطال", 0, Col_Status, Color.Magenta, Nothing)

                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "برگشت", 0, Col_Status, Color.YellowGreen, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "برگشت شده", 0, Col_Status, Color.Gray, Nothing)

                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "برگشت/ارسال", 0, Col_Status, Color.Yellow, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "برگشت/موفق", 0, Col_Status, Color.SlateBlue, Nothing)
                MSH.Z_Row_Style(Col_Status, Janus.Windows.GridEX.ConditionOperator.Equal, "برگشت/خطا", 0, Col_Status, Color.Red, Nothing)

                ' For this table type, print visibility is recomputed from the access rights
                ' alone: shown when there is no access entry or when printing is allowed.
                cmdPrint.Visible = Form_Access Is Nothing OrElse Form_Access.IS_Print
                cmdOption1.Visible = True
                cmdOption1.Text = "ابطال فاکتور"
                cmdOption1.Width = 120
                cmdOption2.Visible = True
                cmdOption2.Text = "برگشت فاکتور"
                cmdOption2.Width = 130
                ' Places the second option button 10 pixels to the right of the first, after the
                ' first button's width is set. For example, if cmdOption1.Left is 200, its Right
                ' is 320, so cmdOption2.Left becomes 330.
                cmdOption2.Left = cmdOption1.Right + 10
            Case W_Return
                cmdOption1.Visible = True
                cmdOption1.Text = "ارسال به مقصد"
                cmdOption1.Width = 130
                CmdNew.Visible = False
                cmdDelete.Visible = False
            Case S_POS_Log
                CmdNew.Visible = False
                CmdEdit.Visible = False
                cmdDelete.Visible = False
                cmdPrint.Visible = False
            Case SH_Stock_Taking
                CmdNew.Visible = False
                CmdEdit.Visible = False
                cmdDelete.Visible = False
                cmdPrint.Visible = False
                cmdOption1.Visible = True
                cmdOption1.Text = "اقلام"
                cmdOption1.Width = 130
            Case SH_Stock_Taking_Item
                CmdNew.Visible = False
                CmdEdit.Visible = False
                cmdDelete.Visible = False
                cmdPrint.Visible = False
            Case V_Sarrsid_TiN, V_Sarrsid_Digital
                cmdOption1.Visible = True
                cmdOption1.Text = "آماده سازی ارسال"
                cmdOption1.Width = 150
            Case V_Sarrsid_Excel
                cmdOption1.Visible = True
                cmdOption1.Text = "ایمپورت"
                cmdOption1.Width = 150

        End Select
    End Sub

    ''' <summary>
    ''' The context menu copies the buttons' current visibility and captions each time it opens.
    ''' This way it offers only the actions the buttons offer, including changes made by the latest
    ''' SMA.
    ''' </summary>
    Private Sub CMS_MSH_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMS_MSH.Opening
        TMI_Delete.Visible = cmdDelete.Visible
        TMI_Edit.Visible = CmdEdit.Visible
        TMI_New.Visible = CmdNew.Visible
        TMI_Print.Visible = cmdPrint.Visible

        TMI_OPTION1.Visible = cmdOption1.Visible
        TMI_OPTION1.Text = cmdOption1.Text

        TMI_OPTION2.Visible = cmdOption2.Visible
        TMI_OPTION2.Text = cmdOption2.Text

        ToolStripSeparator1.Visible = cmdOption1.Visible

    End Sub

    ''' <summary>
    ''' Opens the edit form for the table type. Code_Edit 0 means a new record; any other value
    ''' opens that record. Table types with no case here do nothing.
    ''' </summary>
    Public Sub NEW_FORM(Optional ByVal Code_Edit As Double = 0)
        Dim OBJNew As Object = Nothing
        Select Case Noe_Form
            Case S_User_Setting
                OBJNew = New Form_S_User_Setting(Code_Edit)
            Case S_Country
                OBJNew = New Form_S_Country(Code_Edit)
            Case S_City
                OBJNew = New Form_S_City(Code_Edit)
            Case S_Store
                OBJNew = New Form_S_Store(Code_Edit)
            Case S_Customer
                OBJNew = New Form_S_Customer(Code_Edit)
            Case S_Bank
                OBJNew = New Form_S_Bank(Code_Edit)

            Case S_POS
                OBJNew = New Form_S_POS(Code_Edit)
            Case S_Cashier
                OBJNew = New Form_S_Cashier(Code_Edit)

            Case P_Product
                OBJNew = New Form_P_Product(Code_Edit)
            Case P_Category
                OBJNew = New Form_P_Category(Code_Edit)
            Case P_TaxCategory
                OBJNew = New Form_P_TaxCategory(Code_Edit)
            Case P_MeasurementUnits
                OBJNew = New Form_P_MeasurementUnits(Code_Edit)

            Case W_Provider
                OBJNew = New Form_W_Provider(Code_Edit)
            Case W_Input
                OBJNew = New Form_W_Input(Code_Edit)
            Case W_Faktor
                OBJNew = New Form_W_Faktor(Code_Edit)
            Case W_Return
                OBJNew = New Form_W_Return(Code_Edit)
            Case W_Revoke
                OBJNew = New Form_W_Revoke(Code_Edit)
        End Select
        If OBJNew Is Nothing Then Exit Sub
        Try
            ' The form is held as Object, so ShowDialog and Dispose are late-bound. The grid is
            ' reloaded only when the form returns Yes.
            If OBJNew.showdialog = Windows.Forms.DialogResult.Yes Then
                OBJNew.Dispose()
                SMA()

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub CmdNew_Click(sender As Object, e As EventArgs) Handles CmdNew.Click, TMI_New.Click
        ' This handler is shared with the menu item, so the button's own state decides whether the
        ' menu action may run.
        If CmdNew.Visible = False Or CmdNew.Enabled = False Then Exit Sub
        NEW_FORM()
    End Sub

    ''' <summary>
    ''' Double-clicking the grid comes here too. In picker mode it selects the row instead of
    ''' editing it. If Edit is hidden, a double-click does nothing, even in picker mode.
    ''' </summary>
    Private Sub CmdEdit_Click(sender As Object, e As EventArgs) Handles CmdEdit.Click, MSH.DoubleClick, TMI_Edit.Click
        If CmdEdit.Visible = False Or CmdEdit.Enabled = False Then Exit Sub
        If MSH.RowCount < 1 Then Exit Sub
        ' Rows whose code is 0 or below are ignored by every row action.
        If MSH.CurrentValue(Col_Code) > 0 Then

            If cmdSelect.Visible Then
                cmdSelect_Click(cmdSelect, Nothing)
            Else
                NEW_FORM(Val(MSH.CurrentValue(Col_Code)))
            End If
        End If
    End Sub

    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        If cmdSelect.Visible = False Or cmdSelect.Enabled = False Then Exit Sub
        If IS_Multi_Select Then
            ' Codes are read from column 1 and names from column 2. If no code list comes back,
            ' the dialog stays open and no result is set.
            Code_Data_List = MSH.GetCheckedInGrid(1)
            Data_Name_List = MSH.GetCheckedInGrid_Str(2)
            If Code_Data_List Is Nothing Then
                Exit Sub
            End If
        Else
            ' Val gives 0 for a non-numeric cell, so the caller then receives 0.
            Code_Data = Val(MSH.CurrentValue(Col_Code))
        End If

        ' Setting DialogResult closes the modal dialog, and the constructor then copies the
        ' results out.
        DialogResult = Windows.Forms.DialogResult.Yes

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click, TMI_Delete.Click
        If cmdDelete.Visible = False Or cmdDelete.Enabled = False Then Exit Sub

        If MSH.RowCount < 1 Then Exit Sub
        If MSH.CurrentValue(Col_Code) > 0 Then
            Select Case Noe_Form
                Case W_Faktor
                    Dim xCls_W_Faktor As New Z_Models.W_Faktor
                    ' The invoice is loaded first so its send status can be checked. If the load
                    ' fails, the delete stops without a message.
                    If Public_Data.Data_Get(xCls_W_Faktor, MSH.CurrentValue(Col_Code), Nothing, Nothing) = False Then Exit Sub
                    Dim Val_Status = Val(xCls_W_Faktor.Send_Status.Value_NotNull)
                    ' Only send status 0 or 7 allows deletion; any other value blocks it with a
                    ' message.
                    If Val_Status = 0 OrElse Val_Status = 7 Then

                    Else
                        Public_Main.PM_MsgBox("امکان حذف و اصلاح فاکتورهای ارسال شده وجود ندارد", Public_Error.Msg_Type.Exit_Error, "", Public_Error.MSG_Button_Type.OK)
                        Exit Sub
                    End If
            End Select


            ' The confirmation text uses the model caption and the row code. The record is deleted
            ' only on Yes, and the grid is reloaded only if the delete succeeds.
            If Public_Main.PM_MsgBox("آیا مایل به حذف " & xCls_Object.Z_Caption & " شماره " & Val(MSH.CurrentValue(Col_Code)) & " هستید؟", Public_Error.Msg_Type.Yes_No, "", Public_Error.MSG_Button_Type.OK) = MsgBoxResult.Yes Then
                If Public_Data.Data_Delete(xCls_Object, Val(MSH.CurrentValue(Col_Code)), Nothing, Nothing) Then
                    SMA()
                Else
                    Public_Main.PM_MsgBox("خطا در حذف اطلاعات", Public_Error.Msg_Type.Exit_Error, "", Public_Error.MSG_Button_Type.OK)
                End If

            End If
        End If
    End Sub
    Private Sub cmdOption2_Click(sender As Object, e As EventArgs) Handles cmdOption2.Click, TMI_OPTION2.Click
        If MSH.RowCount < 1 Then Exit Sub
        If MSH.CurrentValue(Col_Code) > 0 Then
            Select Case Noe_Form
                Case W_Faktor
                    ' Only invoices have a second option. The grid is reloaded only when the
                    ' operation reports success.
                    If Form_List_Option.Option_W_Faktor_Return(MSH.CurrentValue(Col_Code)) Then
                        SMA()
                    End If
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Dispatches the first option by table type. Each call gets the current row's code, and most
    ''' reload the grid when the call returns True. The stock-taking option never reloads.
    ''' </summary>
    Private Sub cmdOption1_Click(sender As Object, e As EventArgs) Handles cmdOption1.Click, TMI_OPTION1.Click
        If MSH.RowCount < 1 Then Exit Sub
        If MSH.CurrentValue(Col_Code) > 0 Then
            Select Case Noe_Form
                Case W_Faktor
                    If Form_List_Option.Option_W_Faktor_Ebtal(MSH.CurrentValue(Col_Code)) Then
                        SMA()
                    End If
                Case SH_Stock_Taking
                    Form_List_Option.Option_SH_Stock_Taking(MSH.CurrentValue(Col_Code))
                Case V_Sarrsid_TiN
                    ' Both settlement types share one routine. The Boolean argument is True for
                    ' V_Sarrsid_TiN and False for V_Sarrsid_Digital.
                    If Form_List_Option.Option_V_Sarrsid_Faktor(MSH.CurrentValue(Col_Code), True) Then
                        SMA()
                    End If
                Case V_Sarrsid_Digital
                    If Form_List_Option.Option_V_Sarrsid_Faktor(MSH.CurrentValue(Col_Code), False) Then
                        SMA()
                    End If
                Case V_Sarrsid_Excel
                    If Form_List_Option.Option_V_Sarrsid_Sarfasl(MSH.CurrentValue(Col_Code), False) Then
                        SMA()
                    End If
                Case V_Sarrsid_TiN_Detail

                Case V_Sarrsid_Digital_Detail

            End Select
        End If
    End Sub
    Public Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' This local variable shades the field, so printing never changes the selection result.
        Dim Code_Data As Double = Val(MSH.CurrentValue(Col_Code))

        Select Case Noe_Form
            Case W_Faktor
                ' Invoices print their detail report, filtered by an SQL fragment. For example,
                ' code 15 gives the filter " AND Code_W_Faktor = 15" with a code argument of 0.
                ' All other types pass the code directly and no filter.
                MDL_Report.Report_ALL_Form(W_Faktor_Detail, xCls_Object.Z_Name_Form, xCls_Object.Z_Name_Table, 0, " AND Code_W_Faktor = " & Code_Data)
            Case Else
                MDL_Report.Report_ALL_Form(Noe_Form, xCls_Object.Z_Name_Form, xCls_Object.Z_Caption, Code_Data, Nothing)
        End Select

    End Sub

End Class
