Imports ERP.Public.EMVC

''' <summary>The shop's single settings row, loaded at start-up.</summary>
Public Class S_Setting_Shop
    Inherits MVC_Classes
    ''' <summary>
    ''' This key is the only column this model declares.
    ''' </summary>
    Public Property Code_Setting_Shop As New V_Object("Code_Setting_Shop", "کد", V_Object.DataType.PRIMARY_KEY, 0, True, V_Object.List_View_Type.Show)

    Public Sub New()
        Z_Type = Table_Type.S_Setting_Shop
        Z_Caption = "تنظیمات فروشگاه"
        Z_Name_Table = "S_Setting_Shop"
        Z_Name_PK = "Code_Setting_Shop"
        ' Ltrim turns the key into text, so a settings row with key 1 is captioned 1.
        Z_Name_Caption = "Ltrim(Code_Setting_Shop)"
        Z_Name_Form = "frm_S_Setting_Shop"
        IS_Identity = True
        IS_Editable = True
        Z_Category = Category.Setting
    End Sub
End Class
