Imports ERP.Public.EMVC

Public Class S_Country
    Inherits MVC_Classes
    ''' <summary>
    ''' S_City.Code_S_Country refers to this key, which the database generates.
    ''' </summary>
    Public Property Code_S_Country As New V_Object("Code_S_Country", "کد کشور", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_S_Country As New V_Object("Name_S_Country", "نام کشور", V_Object.DataType.TEXT, 100, True, V_Object.List_View_Type.Show)
    Public Property Name_EN As New V_Object("Name_EN", "نام انگلیسی", V_Object.DataType.TEXT, 100, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The lengths 2 and 3 on the two ISO code columns match two- and three-letter codes. Both are
    ''' optional and shown in the list.
    ''' </summary>
    Public Property TwoLetterIsoCode As New V_Object("TwoLetterIsoCode", "کد دو حرفی", V_Object.DataType.TEXT, 2, False, V_Object.List_View_Type.Show)
    Public Property ThreeLetterIsoCode As New V_Object("ThreeLetterIsoCode", "کد سه حرفی", V_Object.DataType.TEXT, 3, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The numeric code is NUMERIC with length 5 and is hidden from the list.
    ''' </summary>
    Public Property NumericIsoCode As New V_Object("NumericIsoCode", "کد عددی", V_Object.DataType.NUMERIC, 5, False, V_Object.List_View_Type.Hide)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, False, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' Countries are editable settings captioned by Name_S_Country.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.S_Country
        Z_Caption = "کشورها"
        Z_Name_Table = "S_Country"
        Z_Name_PK = "Code_S_Country"
        Z_Name_Caption = "Name_S_Country"
        Z_Name_Form = "frm_S_Country"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
