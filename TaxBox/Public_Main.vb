' Holds the application's session-wide state and helpers. A login check fills the shared E_Users
' record and writes an audit row, and module fields stamp every later log row. Thin wrappers pass
' messages and errors to ERP.Tools with this application's colour settings. Login must run first,
' because PM_User_Check is where the version, PC name and IP used by PM_User_Log are captured.
' Setting_Shop is replaced by Setting_First_Load, and the remaining functions format numbers and
' Persian dates and compare the local clock with the server's.
Imports System
Imports System.Drawing.Printing
Imports System.CodeDom.Compiler
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports ERP.Public
Imports ERP.Data
Imports System.Security.Cryptography
Imports TaxBox.Z_Models
Imports TaxBox.Public_Data
Imports ERP.WebService
Imports TaxCollectData.Library
Imports ERP.Tools

Public Module Public_Main

#Region "S_Setting_Shop"

    ''' <summary>
    ''' Shared shop settings; they start as an empty object and are swapped only after a successful
    ''' load in Setting_First_Load.
    ''' </summary>
    Public Setting_Shop As New S_Setting_Shop

    ''' <summary>
    ''' Matches an active user (Status = 1) by name and password hash using bound parameters, so
    ''' neither string is pasted into the SQL text; returns False when the query fails or no row
    ''' with a user code comes back.
    ''' </summary>
    Public Function PM_User_Check(ByVal User_Name As String, ByVal Pass_User As String) As Boolean
        Dim xS As New S_User_Setting
        Dim xWhere As String = Nothing

        Dim xPA As New Data_ParametrCollection()
        xS.User_Name.Set_Param(xPA, User_Name, False)
        ' Only the hash of the password is compared against ID_S.
        xS.ID_S.Set_Param(xPA, xS.Get_Hash(Pass_User), False)
        xS.Status.Set_Param(xPA, 1, False)
        xWhere &= xS.Status.DB_Name_Param(" Where ", " = ")
        xWhere &= xS.User_Name.DB_Name_Param(" AND ", " = ")
        xWhere &= xS.ID_S.DB_Name_Param(" AND ", " = ")

        If Data_Get(xS, , xPA, xWhere) = False Then Return False
        If xS.Code_User.Value = Nothing Then Return False

        E_Users.Code_User = xS.Code_User.Value
        ' The store code is fixed at 100, the same as the default of Get_GUID.
        E_Users.Code_Store = 100
        E_Users.Name_User = Trim(xS.Name_User.Value + " " + xS.Fame_User.Value)

        Dim xUser_Hash As String = xS.User_Hash
        ' The user's permission tokens are decrypted with the user's hash and kept for
        ' Load_Form_Class.
        E_Users.Load_ENC(CStr(xS.En_C.Value_NotNull), xUser_Hash)

        My_Version = My.Application.Info.Version.ToString
        ' The PC name must be set before PM_Get_IP runs, because that function resolves this name.
        My_PCName = My.Computer.Name
        My_IP = PM_Get_IP()

        ' Log type 0 records the login itself.
        PM_User_Log(0)

        Return True


    End Function

    ''' <summary>
    ''' These are filled only by PM_User_Check, so log rows written before a login carry Nothing
    ''' here.
    ''' </summary>
    Dim My_Version As String
    Dim My_IP As String
    Dim My_PCName As String

    ''' <summary>
    ''' Writes one audit row stamped with the current user, the session's version, IP and PC name,
    ''' and the local time; Code_Data and ShortDescription let callers tie the row to a record.
    ''' </summary>
    Public Sub PM_User_Log(ByVal LogType As S_User_Log.LogTypes,
                    Optional ByVal Code_Data As Double = 0, Optional ByVal ShortDescription As String = Nothing)
        Dim xS As New S_User_Log

        With xS
            .LogType.Value = LogType
            .Code_User.Value = E_Users.Code_User
            .Name_Version.Value = My_Version
            .IP_Log.Value = My_IP
            .PC_Name.Value = My_PCName
            .Code_Data.Value = Code_Data
            .Date_Update.Value = Now
            .ShortDescription.Value = ShortDescription
        End With
        Data_Set(xS)

    End Sub

    ''' <summary>
    ''' Returns the first IPv4 address of this PC's name; any DNS failure is swallowed and, like a
    ''' host with only IPv6 addresses, yields Nothing.
    ''' </summary>
    Public Function PM_Get_IP() As String
        Try
            Dim Host As System.Net.IPHostEntry
            Dim IP As System.Net.IPAddress
            Host = System.Net.Dns.GetHostEntry(My_PCName)
            For Each IP In Host.AddressList
                If IP.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    Return IP.ToString
                End If
            Next
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a numeric ID from the store code, the user code padded to 4 digits and the clock
    ''' ticks padded to 18; for store 100 and user 7 this gives "1000007" followed by 18 tick
    ''' digits, so IDs from one user differ only by time.
    ''' </summary>
    Public Function Get_GUID(Optional ByVal Code_Store As Integer = 100) As Decimal
        Dim xReturn As String = Code_Store
        xReturn &= Get_String_Number(CLng(E_Users.Code_User), 4)
        xReturn &= Get_String_Number(Now.Ticks, 18)
        Return CDec(xReturn)
    End Function

#End Region

#Region "آپنوشتها, توابع و رشته گیها"

    Public MeDate As String

    ''' <summary>
    ''' End stops the whole process at once, without form closing events.
    ''' </summary>
    Public Sub PM_User_Tray_Max()
        End
    End Sub

    ''' <summary>
    ''' Late-bound call: a sender without CanFocus or Focus throws and yields False, and so does one
    ''' that cannot take focus.
    ''' </summary>
    Public Function Focus_(sender As Object) As Boolean
        Try
            If sender.CanFocus = True Then
                sender.Focus()
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Public Sub PM_EmptyError(ByVal Textbox As Object, LblCap As String, Optional ByVal StringMSG As String = "", Optional ByVal Duration As Integer = 2500, Optional ByVal MyToolTipIcon As ToolTipIcon = ToolTipIcon.Warning)
        ERP.Tools.Public_MDLS.PM_EmptyError(Textbox, LblCap, StringMSG, Duration, MyToolTipIcon)
    End Sub

    Public Function PM_MsgBox(ByVal Txt As String, Optional ByVal Noe As ERP.Tools.Public_Error.Msg_Type = ERP.Tools.Public_Error.Msg_Type.Information,
          Optional ByVal Caption As String = "", Optional ByVal xNoe_Button As ERP.Tools.Public_Error.MSG_Button_Type = ERP.Tools.Public_Error.MSG_Button_Type.Pish_Farz) As MsgBoxResult

        ' Passes this application's form and button colours so dialogs match the rest of the UI.
        Return ERP.Tools.Public_Error.PM_MsgBox(Txt, Noe, Caption, xNoe_Button, My.Settings.Form_BackColor, My.Settings.Cmd_BackColor)
    End Function

    Public Function PM_Error_Box(ByVal xError As ErrObject, ByVal Form_Name As String, ByVal sender As String,
        Optional ByVal IsMSG As Boolean = True, Optional ByRef ErrorText As String = "") As DialogResult
        Return ERP.Tools.Public_Error.PM_Error_Box(xError, Form_Name, sender, IsMSG, ErrorText)
    End Function
    Public Function PM_Error_Box(ByVal xError As Exception, ByVal Form_Name As String,
        Optional ByVal IsMSG As Boolean = True, Optional ByRef ErrorText As String = "") As DialogResult
        Return ERP.Tools.Public_Error.PM_Error_Box(xError, Form_Name, IsMSG, ErrorText)
    End Function
    Public Function PM_Error_Box(ByVal ex As Exception) As DialogResult
        Return ERP.Tools.Public_Error.PM_Error_Box(ex)
    End Function

    Public Sub PM_Save_Log(ByVal File_Name As String, StringLog As String)
        ERP.Tools.Public_Error.PM_Save_Log(File_Name, StringLog)
    End Sub

    Public Function PM_Null_Data(ByVal Value As Object) As Object
        Return ERP.Public.Public_Main.PM_Null_Load(Value)
    End Function

    ''' <summary>
    ''' Left-pads with zeros to the given width; longer numbers lose their leading digits, so 7 with
    ''' width 4 gives "0007" and 12345 gives "2345".
    ''' </summary>
    Public Function Get_String_Number(ByVal Code_Data As Long, ByVal Number_Zero As Integer) As String
        Return Right("0000000000000000000000" & Code_Data, Number_Zero)
    End Function

    Public Function Setting_First_Load() As Boolean

        ' Loads into a fresh object so a failed read leaves the current Setting_Shop untouched.
        Dim xS As New S_Setting_Shop
        If Data_Get(xS) = False Then Return False
        Setting_Shop = xS

        Return True

    End Function

    ''' <summary>
    ''' Formats a date in the Persian calendar as year/month/day, with month and day padded to two
    ''' digits, so month 3 becomes "03".
    ''' </summary>
    Public Function Load_Date(ByVal Result As Date) As String
        Dim P_Calendar As New Globalization.PersianCalendar
        Dim Year_Name As Integer = P_Calendar.GetYear(Result)
        Dim Month_Name As String = Right("00" & P_Calendar.GetMonth(Result), 2)
        Dim Day_Namber As String = Right("00" & P_Calendar.GetDayOfMonth(Result), 2)

        Return String.Format("{0}/{1}/{2}", Year_Name, Month_Name, Day_Namber)
    End Function

    Public Function PM_Date_Sync() As Boolean
        Try
            ' Takes the absolute number of minutes between server time and local time; a gap of
            ' exactly 10 still counts as in sync.
            Dim MinDiff As Long = Math.Abs(DateDiff(DateInterval.Minute, Data_GetDateTime, Now))
            If MinDiff > 10 Then
                If PM_MsgBox("زمان سیستم شما با سرور " & MinDiff & " دقیقه اختلاف دارد, تصحیح شود؟", ERP.Tools.Public_Error.Msg_Type.Question) = MsgBoxResult.Yes Then
                    ' Assigning Today and TimeString sets the system clock, which can fail without
                    ' the right permissions; the error then goes to the catch and the function
                    ' returns False.
                    Today = Data_GetDateTime()
                    TimeString = Data_GetDateTime()
                Else
                    ' If the user declines the correction, the clock is reported as not
                    ' synchronized.
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            PM_Error_Box(ex)
            Return False
        End Try
    End Function


#End Region

End Module
