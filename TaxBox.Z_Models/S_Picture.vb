Imports ERP.Public.EMVC

''' <summary>A stored picture; other tables keep its code (Code_Picture, FK 102). Code 0 is no picture.</summary>
Public Class S_Picture
    Inherits MVC_Classes
    Public Property Code_S_Picture As New V_Object("Code_S_Picture", "کد تصویر", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_S_Picture As New V_Object("Name_S_Picture", "نام تصویر", V_Object.DataType.TEXT, 200, False, V_Object.List_View_Type.Show)
    Public Property PictureData As New V_Object("PictureData", "تصویر", V_Object.DataType.Image, 0, False, V_Object.List_View_Type.Hide)
    Public Property MimeType As New V_Object("MimeType", "MimeType", V_Object.DataType.TEXT, 50, False, V_Object.List_View_Type.Hide)
    Public Property TitleAttribute As New V_Object("TitleAttribute", "عنوان", V_Object.DataType.TEXT, 200, False, V_Object.List_View_Type.Hide)
    Public Property AltAttribute As New V_Object("AltAttribute", "متن جایگزین", V_Object.DataType.TEXT, 200, False, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, False, V_Object.List_View_Type.Hide)

    Public Sub New()
        Z_Type = Table_Type.S_Picture
        Z_Caption = "تصاویر"
        Z_Name_Table = "S_Picture"
        Z_Name_PK = "Code_S_Picture"
        Z_Name_Caption = "Name_S_Picture"
        Z_Name_Form = "frm_S_Picture"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub

    ''' <summary>The procedure that saves a picture from the parameters of this model's columns and returns its code.</summary>
    Public ReadOnly Property SP_Picture_Save As String
        Get
            Return "SP_S_Picture_Save"
        End Get
    End Property

    ''' <summary>The procedure that reads a picture by @Code_S_Picture.</summary>
    Public Function SP_Picture_Load() As String
        Return "SP_S_Picture_Load"
    End Function
End Class
