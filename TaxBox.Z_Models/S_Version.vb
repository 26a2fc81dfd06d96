Imports ERP.Public.EMVC

''' <summary>The database versions, one row per upgrade; ISCritical marks those older programs must not run on.</summary>
Public Class S_Version
    Inherits MVC_Classes
    ''' <summary>
    ''' Code_Version is the key and is generated on insert.
    ''' </summary>
    Public Property Code_Version As New V_Object("Code_Version", "کد", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_Version As New V_Object("Name_Version", "نسخه", V_Object.DataType.TEXT, 20, True, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' ISCritical is a Bit column and is required.
    ''' </summary>
    Public Property ISCritical As New V_Object("ISCritical", "ضروری", V_Object.DataType.Bit, 0, True, V_Object.List_View_Type.Show)
    Public Property Date_Update As New V_Object("Date_Update", "تاریخ", V_Object.DataType.DATE_SHORTDATE, 0, False, V_Object.List_View_Type.Show)

    Public Sub New()
        Z_Type = Table_Type.S_Version
        Z_Caption = "نسخه ها"
        Z_Name_Table = "S_Version"
        Z_Name_PK = "Code_Version"
        Z_Name_Caption = "Name_Version"
        Z_Name_Form = "frm_S_Version"
        IS_Identity = True
        ' Versions are not editable, and each row is captioned by its Name_Version.
        IS_Editable = False
        Z_Category = Category.Setting
    End Sub
End Class
