Imports ERP.Public.EMVC

''' <summary>One row per login, logout or logged action of a user.</summary>
Public Class S_User_Log
    Inherits MVC_Classes

    ''' <summary>
    ''' These two values give login and logout their numbers for the LogType column: 0 for login and
    ''' 1 for logout.
    ''' </summary>
    Public Enum LogTypes
        Log_In = 0
        Log_Out = 1
    End Enum

    Public Property Code_User_Log As New V_Object("Code_User_Log", "کد", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' This is SHOW_ONLY and holds a LogTypes value, such as 0 for a login.
    ''' </summary>
    Public Property LogType As New V_Object("LogType", "نوع", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Show)
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", False, Table_Type.S_User_Setting, V_Object.List_View_Type.Show, False, V_Object.DataType.FOREIGN_KEY)
    ''' <summary>
    ''' The length of 20 matches S_Version.Name_Version, so a logged version name fits the same
    ''' width.
    ''' </summary>
    Public Property Name_Version As New V_Object("Name_Version", "نسخه", V_Object.DataType.TEXT, 20, False, V_Object.List_View_Type.Show)
    Public Property IP_Log As New V_Object("IP_Log", "IP", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Show)
    Public Property PC_Name As New V_Object("PC_Name", "نام رایانه", V_Object.DataType.TEXT, 100, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Code_Data is a hidden Float column that is not required.
    ''' </summary>
    Public Property Code_Data As New V_Object("Code_Data", "کد سند", V_Object.DataType.Float, 0, False, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "تاریخ", V_Object.DataType.DATE_SHORTDATE, 0, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' Hidden and optional, this text can hold up to 10000 characters.
    ''' </summary>
    Public Property ShortDescription As New V_Object("ShortDescription", "توضیحات", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)

    Public Sub New()
        Z_Type = Table_Type.S_User_Log
        Z_Caption = "گزارش ورود و خروج کاربران"
        Z_Name_Table = "S_User_Log"
        Z_Name_PK = "Code_User_Log"
        Z_Name_Caption = "Ltrim(Code_User_Log)"
        Z_Name_Form = "frm_S_User_Log"
        IS_Identity = True
        ' The log is marked not editable, like the sales and versions.
        IS_Editable = False
        Z_Category = Category.Setting
    End Sub
End Class
