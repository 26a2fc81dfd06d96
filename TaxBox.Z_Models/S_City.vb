Imports ERP.Public.EMVC

Public Class S_City
    Inherits MVC_Classes
    ''' <summary>
    ''' The key is generated on insert. No other shown model references S_City.
    ''' </summary>
    Public Property Code_S_City As New V_Object("Code_S_City", "کد شهر", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)
    Public Property Name_S_City As New V_Object("Name_S_City", "نام شهر", V_Object.DataType.TEXT, 100, True, V_Object.List_View_Type.Show)
    Public Property Name_EN As New V_Object("Name_EN", "نام انگلیسی", V_Object.DataType.TEXT, 100, False, V_Object.List_View_Type.Show)
    ''' <summary>
    ''' The length of 3 holds the three-letter ISO code. The column is optional and hidden from the
    ''' list.
    ''' </summary>
    Public Property ThreeLetterIsoCode As New V_Object("ThreeLetterIsoCode", "کد سه حرفی", V_Object.DataType.TEXT, 3, False, V_Object.List_View_Type.Hide)
    ''' <summary>
    ''' Each city points at its country through S_Country's key. Unlike Code_Store in S_Bank, this
    ''' foreign key passes False.
    ''' </summary>
    Public Property Code_S_Country As New V_Object("Code_S_Country", "کد کشور", False, Table_Type.S_Country, V_Object.List_View_Type.Hide, False, V_Object.DataType.FOREIGN_KEY)
    Public Property Status As New V_Object("Status", "وضعیت", V_Object.DataType.SHOW_ONLY, 0, True, V_Object.List_View_Type.Hide)
    Public Property Date_Update As New V_Object("Date_Update", "آخرین تغییرات", V_Object.DataType.DATE_SHORTDATE, 0, False, V_Object.List_View_Type.Hide)

    ''' <summary>
    ''' This is editable setting data, captioned by the city name.
    ''' </summary>
    Public Sub New()
        Z_Type = Table_Type.S_City
        Z_Caption = "شهرها"
        Z_Name_Table = "S_City"
        Z_Name_PK = "Code_S_City"
        Z_Name_Caption = "Name_S_City"
        Z_Name_Form = "frm_S_City"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
