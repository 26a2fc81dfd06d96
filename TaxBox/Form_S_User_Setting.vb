' Edits one user account. L_Data fills the controls from the record keyed by Code_Data, or
' prepares a new code when Code_Data is 0. SMA builds the permission tree whose ticked ids are
' stored encrypted in En_C. Form_Z_Save checks required fields, matching passwords, a unique user
' name and that the cashier belongs to the chosen store before calling S_Data_Public. S_Data,
' which handles Z_S_Data, builds a fresh S_User_Setting from the controls and writes it with
' Data_Set. The level combo is zero-based while the stored Level_U is one higher, and the level
' decides which of store and cashier are kept.
Imports ERP.Tools
Imports ERP.Data
Imports ERP.Public
Imports ERP.Public.EMVC
Imports TaxBox.Z_Models
Imports TaxBox.Z_Models.MVC_Classes

Public Class Form_S_User_Setting
    ''' <summary>
    ''' Holds the record loaded in L_Data. Form_Z_Save and S_Data also read its caption, hash,
    ''' existing password fields and column parameters from it, while each save writes a separate
    ''' new object.
    ''' </summary>
    Dim xCls_Object As New Z_Models.S_User_Setting

    ''' <summary>
    ''' A Code_Data of 0 opens the form for a new user; any other value is the code of the user that
    ''' L_Data loads.
    ''' </summary>
    Sub New(Optional ByVal Code_Data As Double = 0)
        Me.Code_Data = Code_Data
        ' Cette méthode est requise par le concepteur Windows Form.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.Text = xCls_Object.Z_Caption

    End Sub
    ''' <summary>
    ''' SMA must run before L_Data, because L_Data ticks rights through MSH_Set_Select, which needs
    ''' the grid rows to exist already.
    ''' </summary>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SMA()
        L_Data()
    End Sub
    Private Sub L_Data() Handles Me.Z_L_Data
        ' A new user must get a password, so the checkbox is forced on and locked, and the code
        ' comes from Data_Max.
        If Code_Data = 0 Then
            CHB_Pass.Checked = True
            CHB_Pass.Enabled = False
            txtCode.Value = Data_Max(xCls_Object)
        Else
            ' Stops with the controls left empty if the record can't be read.
            If Data_Get(xCls_Object, Code_Data, Nothing, Nothing) = False Then Exit Sub
            ' Taken after Data_Get so the hash comes from the loaded record; S_Data makes the same
            ' call to encrypt, so this key matches.
            Dim Save_Hash As String = xCls_Object.User_Hash(False)

            txtCode.Value = xCls_Object.Code_User.Value_NotNull()
            User_Name.Value = xCls_Object.User_Name.Value_NotNull()
            Name_User.Value = xCls_Object.Name_User.Value_NotNull()
            Fame_User.Value = xCls_Object.Fame_User.Value_NotNull()
            Internal_User.Value = xCls_Object.Internal_User.Value_NotNull()
            Mobile_User.Value = xCls_Object.Mobile_User.Value_NotNull()
            Email_User.Value = xCls_Object.Email_User.Value_NotNull()
            Pic_User.Z_Load_Byte(xCls_Object.Pic_User.Value_NotNull())

            Status.Value = xCls_Object.Status.Value_NotNull()
            Code_Store.Value = xCls_Object.Code_Store.Value_NotNull()
            Code_Cashier.Value = xCls_Object.Code_Cashier.Value_NotNull()
            ' The record stores the level one higher than the combo index: a stored 3 shows index
            ' 2, and S_Data adds the 1 back.
            Level_U.Value = xCls_Object.Level_U.Value - 1

            CHB_Pass.Checked = False

            ' An existing user's code and store are fixed. The cashier is locked only once one has
            ' been assigned; a 0 leaves it selectable.
            txtCode.Enabled = False
            Code_Store.Enabled = False
            If xCls_Object.Code_Cashier.Value_NotNull() <> 0 Then Code_Cashier.Enabled = False

            If xCls_Object.En_C.Value_NotNull() <> Nothing Then
                Dim ss As String = PM_DecryptStr(xCls_Object.En_C.Value_NotNull, Save_Hash)
                ' VB string comparison treats an empty string like Nothing, so an empty decrypted
                ' rights list never reaches MSH_Set_Select.
                If ss <> Nothing Then
                    MSH_Set_Select(ss)
                End If
            End If

        End If
    End Sub
    Private Sub S_Data(ByRef ID_IDENTITY As Double, ByRef Result As Boolean) Handles Me.Z_S_Data
        ' The same key encrypts En_C, PLW and LVU below. L_Data and the login decrypt with
        ' User_Hash(False) too, so the rights read back after any save.
        Dim Save_Hash As String = xCls_Object.User_Hash(False)

        Dim New_User As New Z_Models.S_User_Setting
        With New_User
            .Code_User.Value = txtCode.Val_Value
            ' A new GUID is generated on every save, including edits of an existing user.
            .GUID_User.Value = .New_GUID
            .User_Name.Value = User_Name.Value
            .Name_User.Value = Name_User.Value
            .Fame_User.Value = Fame_User.Value

            .Internal_User.Value = Internal_User.Value
            .Email_User.Value = Email_User.Value
            .Mobile_User.Value = Mobile_User.Value
            .Pic_User.Value = Pic_User.Value
            .Pass.Value = xCls_Object.Pass.Value
            ' Pass1 is enabled only while CHB_Pass is checked. Otherwise the stored hash in ID_S
            ' is carried over and the password stays the same.
            If Pass1.Enabled = True Then
                .ID_S.Value = xCls_Object.Get_Hash(Pass1.Value)
            Else
                .ID_S.Value = xCls_Object.ID_S.Value
            End If

            .En_C.Value = PM_EncryptStr(MSH_Get_Select(), Save_Hash)

            .PLW.Value = PM_EncryptStr("PLW.Value", Save_Hash)
            .LVU.Value = PM_EncryptStr("LVU.Value", Save_Hash)

            ' Stored one above the combo index, mirroring the subtraction in L_Data.
            .Level_U.Value = Level_U.Value + 1
            ' Branches on the zero-based combo index. 0 and 1 clear store and cashier, 2 to 4 keep
            ' both, and 5 keeps only the store. Any other value matches no case and reaches
            ' Save_User without either being assigned.
            Select Case Level_U.Value
                Case 0 : GoTo Level_0
                Case 1 : GoTo Level_1
                Case 2 : GoTo Level_2
                Case 3 : GoTo Level_2
                Case 4 : GoTo Level_2
                Case 5 : GoTo Level_5

Level_0:        '===================================================| 0 - ادمین
Level_1:        '===================================================| 1 - کاربر سیستم
                .Code_Store.Value = Nothing
                .Code_Cashier.Value = Nothing
                GoTo Save_User

Level_2:        '===================================================| 2 - 4 مدیر شعبه - مدیر صندوق - صندوقدار
                .Code_Store.Value = Code_Store.Value
                .Code_Cashier.Value = Code_Cashier.Value
                GoTo Save_User

Level_5:        '===================================================| 5 - مشاهده گر
                .Code_Store.Value = Code_Store.Value
                .Code_Cashier.Value = Nothing
                GoTo Save_User

            End Select

Save_User:
            .Status.Value = Status.Value
            ' Records the signed-in user who made this save.
            .Code_User_Save.Value = Public_CLasse.E_Users.Code_User
            .Date_Create.Value = Now
            .Date_Update.Value = Now
            .Save_Setting.Value = Public_CLasse.PM_Save_Setting()

        End With
        ' Passes Code_Data, which is 0 for a new user, with the new object. The outcome goes back
        ' through the ByRef Result and ID_IDENTITY to whatever raised Z_S_Data.
        Result = Data_Set(New_User, Code_Data, Nothing, ID_IDENTITY)
        '=================================================================================================================

    End Sub
    ''' <summary>
    ''' Keeps store and cashier editability in line with what S_Data saves for each level. Both are
    ''' re-enabled first; then 0 and 1 disable both, and 5 disables only the cashier. 2, 3 and 4
    ''' leave both enabled, and 4 matches no case, so it goes straight to _9.
    ''' </summary>
    Private Sub Level_U_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Level_U.SelectedIndexChanged
        Code_Store.Enabled = True
        Code_Cashier.Enabled = True
        Select Case Level_U.SelectedIndex
            Case 0 : GoTo _1
            Case 1 : GoTo _1
            Case 2 : GoTo _3
            Case 3 : GoTo _4
            Case 5 : GoTo _6
        End Select
        GoTo _9

        '=================================================================================================================
_1:     ' 0 و 1 
        Code_Store.Enabled = False
        Code_Cashier.Enabled = False
        GoTo _9
_3:     ' 3 
        GoTo _9
_4:     ' 4 
_5:     ' 5 
        GoTo _9
_6:     ' 6 
        Code_Cashier.Enabled = False
        GoTo _9
_9:     ' 9   
        '=================================================================================================================

    End Sub
    ''' <summary>
    ''' The checks run in order and stop at the first failure, which marks the offending control.
    ''' Nothing is saved unless every check passes and S_Data_Public is reached.
    ''' </summary>
    Private Sub Form_Z_Save(ByVal IS_Close As Boolean) Handles Me.Z_Save
        If User_Name.Check_Validate(Nothing) = False Then Exit Sub
        If Fame_User.Check_Validate(Nothing) = False Then Exit Sub
        If Pass1.Check_Validate(Nothing) = False Then Exit Sub
        If Pass2.Check_Validate(Nothing) = False Then Exit Sub
        If Level_U.Check_Validate(Nothing) = False Then Exit Sub

        If Pass1.Value <> Pass2.Value Then
            Pass2.Tooltip_Error("تکرار کلمه عبور اشتباه است")
            Exit Sub
        End If

        '===============================================================================| بررسی "نام کاربری" تکراری نباشد
        Dim S_Param As Data_ParametrCollection
        Dim Cmd_Find As String
        S_Param = New Data_ParametrCollection
        ' Builds a condition that matches the entered name and excludes the loaded record's own
        ' code, so re-saving an unchanged name does not find itself.
        xCls_Object.User_Name.Set_Param(S_Param, User_Name.Value, False)
        xCls_Object.Code_User.Set_Param(S_Param, Val(xCls_Object.Code_User.Value), False)
        Cmd_Find = xCls_Object.User_Name.DB_Name_Param(" Where ", " = ")
        Cmd_Find &= xCls_Object.Code_User.DB_Name_Param(" AND NOT ", " = ")
        If Data_Name_Find(xCls_Object, 0, S_Param, Cmd_Find) <> Nothing Then
            User_Name.Tooltip_Error("این نام کاربری قبلا استفاده شده است")
            Exit Sub
        End If
        '================================================================================================================

        If Code_Store.Check_Validate(Nothing) = False Then Exit Sub
        If Code_Cashier.Check_Validate(Nothing) = False Then Exit Sub
        ' A chosen cashier must belong to the chosen store, so the cashier's Code_Store is looked
        ' up and compared. For example, cashier 4 of store 2 with store 3 selected shows the
        ' mismatch message and stops the save.
        If Code_Cashier.Value > 0 Then
            Dim xCashier As New Z_Models.S_Cashier
            If Val(Data_Find_Data(xCashier, Code_Cashier.Value, xCashier.Code_Cashier, Nothing, Nothing, xCashier.Code_Store)) <> Code_Store.Value Then
                PM_MsgBox("شعبه و صندوق همخوانی ندارد", ERP.Tools.Public_Error.Msg_Type.Warning, "", ERP.Tools.Public_Error.MSG_Button_Type.OK)
                Exit Sub
            End If
        End If

        S_Data_Public(IS_Close)
    End Sub
    Private Sub CHB_Pass_CheckedChanged(sender As Object, e As EventArgs) Handles CHB_Pass.CheckedChanged
        Pass1.Enabled = CHB_Pass.Checked
        Pass2.Enabled = CHB_Pass.Checked
    End Sub

    '=============================================================================================| Start MSH
    Private Sub SMA()
        '================================================================================| Get Table From Class
        Dim DataSource As DataTable = Public_CLasse.E_Users.Z_To_Table()
        ' The tree rows come from Public_CLasse.E_Users.Z_To_Table.
        MSH.Z_L_Data(DataSource, False, "", "", "")

        '================================================================================| Format GridEx
        With MSH.Grid
            .Hierarchical = True
            .RetrieveStructure(True)
            ' Self-referencing tree: Fild1 is each row's id and Fild3 its parent's id, and rows
            ' whose parent is missing show at the root. Both id columns are then hidden.
            .RootTable.HierarchicalMode = Janus.Windows.GridEX.HierarchicalMode.SelfReferencing
            .RootTable.SelfReferencingSettings.ParentDataMember = "Fild1"
            .RootTable.SelfReferencingSettings.ChildDataMember = "Fild3"
            .RootTable.SelfReferencingSettings.TreatOrphanRowsAsRoot = True

            .RootTable.Columns("Fild3").Visible = False
            .RootTable.Columns("Fild1").Visible = False

            .GroupByBoxVisible = False
        End With

        ' Every column is read-only except the ... check column.
        MSH.ReadOnlyAll = True
        MSH.ReadOnly("...") = False

        '================================================================================| Style
        MSH.Grid.RootTable.Columns("Fild2").Caption = "عنوان"

        ' Colours rows by their title text, with one colour each for the view, create, edit,
        ' delete and print permissions.
        MSH.Z_Row_Style("Fild2", Janus.Windows.GridEX.ConditionOperator.Equal, "اجازه مشاهده", 0, 2, Color.Empty, Color.Green)
        MSH.Z_Row_Style("Fild2", Janus.Windows.GridEX.ConditionOperator.Equal, "اجازه ایجاد", 0, 2, Color.Empty, Color.DarkGreen)
        MSH.Z_Row_Style("Fild2", Janus.Windows.GridEX.ConditionOperator.Equal, "اجازه اصلاح", 0, 2, Color.Empty, Color.Blue)
        MSH.Z_Row_Style("Fild2", Janus.Windows.GridEX.ConditionOperator.Equal, "اجازه حذف", 0, 2, Color.Empty, Color.Red)
        MSH.Z_Row_Style("Fild2", Janus.Windows.GridEX.ConditionOperator.Equal, "اجازه چاپ", 0, 2, Color.Empty, Color.Magenta)

    End Sub

    Private Sub MSH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MSH.KeyDown
        If e.KeyData = Keys.Enter Then
            ' Enter toggles the current row between expanded and collapsed.
            MSH.Grid.CurrentRow.Expanded = IIf(MSH.Grid.CurrentRow.Expanded, False, True)
            If MSH.Grid.CurrentRow.GetChildRecords.Length = 0 Then
            End If
        End If

    End Sub
    Private Sub MSH_CellValueChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles MSH.CellValueChanged
        ' A leaf row needs nothing more. For a parent, each child in the DataTable gets the
        ' negation of the parent cell's value as read in this handler, and UpdateData then
        ' refreshes the grid. Each child's grid RowIndex is used directly as its DataTable row
        ' position.
        If MSH.Grid.CurrentRow.GetChildRecords.Length = 0 Then
        Else
            Dim RS() As Janus.Windows.GridEX.GridEXRow = MSH.Grid.CurrentRow.GetChildRecords
            Dim VL As Boolean = Not MSH.Grid.CurrentRow.Cells("...").Value
            For Each A As Janus.Windows.GridEX.GridEXRow In RS
                CType(MSH.Grid.DataSource, DataTable).Rows(A.RowIndex).Item("...") = VL
            Next
            MSH.Grid.UpdateData()
        End If
    End Sub

    ''' <summary>
    ''' Returns the Fild1 ids of the checked rows (MSH.Rows holds every row of the tree, so a checked
    ''' child comes again under its parent), joined by commas. For example, ",3,17" becomes "3,17".
    ''' It returns an empty string when nothing is checked.
    ''' </summary>
    Private Function MSH_Get_Select() As String
        Dim Select_String = ""
        For I As Integer = 0 To MSH.Rows.Length - 1
            If MSH.Rows(I).Cells("...").Value = True Then
                ' Val turns the Fild1 text into a number before it is appended.
                Select_String &= "," & Val(MSH.Rows(I).Cells("Fild1").Value)
            End If

            Dim RS() As Janus.Windows.GridEX.GridEXRow = MSH.Rows(I).GetChildRecords
            For J As Integer = 0 To MSH.Rows(I).GetChildRecords.Length - 1
                If RS(J).Cells("...").Value = True Then
                    Select_String &= "," & Val(RS(J).Cells("Fild1").Value)
                End If
            Next
        Next

        Return Mid(Select_String, 2)
    End Function
    Private Function MSH_Set_Select(ByVal Select_String As String) As Boolean
        Try
            ' Entries are compared with Long ids, so a non-numeric entry throws. The catch then
            ' shows the message and returns False, and any rows ticked before the failure stay
            ' ticked.
            Dim Arr() As String = Select_String.Split(",")
            Dim RS() As Janus.Windows.GridEX.GridEXRow

            ' The first three DataTable rows are always ticked, whatever the list contains.
            CType(MSH.Grid.DataSource, DataTable).Rows(0).Item("...") = True
            CType(MSH.Grid.DataSource, DataTable).Rows(1).Item("...") = True
            CType(MSH.Grid.DataSource, DataTable).Rows(2).Item("...") = True
            For I As Integer = 0 To MSH.Rows.Length - 1
                RS = MSH.Rows(I).GetChildRecords
                ' Only child records are matched against the list, so a root row is ticked only
                ' when it is one of the first three.
                For J As Integer = 0 To MSH.Rows(I).GetChildRecords.Length - 1
                    Dim SS As Long = Val(CType(MSH.Grid.DataSource, DataTable).Rows(RS(J).RowIndex).Item("Fild1"))
                    For AA As Integer = 0 To Arr.Length - 1
                        If SS = Arr(AA) Then CType(MSH.Grid.DataSource, DataTable).Rows(RS(J).RowIndex).Item("...") = True
                    Next
                Next
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    '=============================================================================================| End MSH


End Class
