Imports ERP.Public.EMVC

''' <summary>
''' A user of the program: login name, password hash (ID_S), the encrypted list of access codes
''' (En_C), level, store and cashier. The code is chosen by the user form, not by the database.
''' </summary>
Public Class S_User_Setting
    Inherits MVC_Classes
    Public Property Code_User As New V_Object("Code_User", "کد کاربر", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property User_Name As New V_Object("User_Name", "نام کاربری", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
    Public Property Name_User As New V_Object("Name_User", "نام", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Show)
    Public Property Fame_User As New V_Object("Fame_User", "نام خانوادگی", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Show)
    Public Property GUID_User As New V_Object("GUID_User", "GUID_User", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Hide)
    Public Property Internal_User As New V_Object("Internal_User", "داخلی", V_Object.DataType.NUMERIC, 11, False, V_Object.List_View_Type.Hide)
    Public Property Mobile_User As New V_Object("Mobile_User", "همراه", V_Object.DataType.MOBILE, 11, False, V_Object.List_View_Type.Show)
    Public Property Email_User As New V_Object("Email_User", "ایمیل", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Hide)
    Public Property Pic_User As New V_Object("Pic_User", "تصویر", V_Object.DataType.Image, 0, False, V_Object.List_View_Type.Hide)
    Public Property Pass As New V_Object("Pass", "Pass", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
    Public Property ID_S As New V_Object("ID_S", "ID_S", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
    Public Property En_C As New V_Object("En_C", "En_C", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
    Public Property PLW As New V_Object("PLW", "PLW", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
    Public Property LVU As New V_Object("LVU", "LVU", V_Object.DataType.TEXT, 10000, False, V_Object.List_View_Type.Hide)
    Public Property Level_U As New V_Object("Level_U", "سطح کاربر", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_Store As New V_Object("Code_Store", "کد فروشگاه", False, Table_Type.S_Store, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Code_Cashier As New V_Object("Code_Cashier", "صندوق", False, Table_Type.S_Cashier, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
    Public Property Code_User_Save As New V_Object("Code_User_Save", "ثبت کننده", False, Table_Type.S_User_Setting, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Date_Create As New V_Object("Date_Create", "تاریخ ثبت اولیه", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, True, V_Object.List_View_Type.Hide)
    Public Property Save_Setting As New V_Object("Save_Setting", "Save_Setting", V_Object.DataType.TEXT, 50, True, V_Object.List_View_Type.Hide)

    Public Sub New()
        Z_Type = Table_Type.S_User_Setting
        Z_Caption = "کاربران"
        Z_Name_Table = "S_User_Setting"
        Z_Name_PK = "Code_User"
        Z_Name_Caption = "User_Name"
        Z_Name_Form = "frm_S_User_Setting"
        IS_Identity = False
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub

    ''' <summary>
    ''' The key of the user's encrypted rights (En_C, PLW, LVU). It is the same for every user and
    ''' every save, whatever the argument, so rights written when a user is created or the password
    ''' changes still read back at login.
    ''' </summary>
    Public Function User_Hash(Optional ByVal IS_New_Pass As Boolean = False) As String
        Return Get_Hash(Z_Name_Table)
    End Function

    ''' <summary>The stored form of a password (ID_S): SHA-256 of its UTF-8 bytes, as upper-case hex.</summary>
    Public Function Get_Hash(ByVal Pass As String) As String
        Using H As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return BitConverter.ToString(H.ComputeHash(Text.Encoding.UTF8.GetBytes(If(Pass, "")))).Replace("-", "")
        End Using
    End Function

    Public ReadOnly Property New_GUID As String
        Get
            Return Guid.NewGuid().ToString().ToUpper()
        End Get
    End Property
End Class
