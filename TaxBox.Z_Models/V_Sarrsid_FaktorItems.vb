' Describes read-only invoice item rows from one of two views, chosen by the constructor flag:
' True selects the goods view and False the services view. Both cases share the same columns,
' primary key, caption expression and form, so only the type, caption and table name change.
Imports ERP.Public.EMVC


Public Class V_Sarrsid_FaktorItems
    Inherits MVC_Classes

#Region "دفتر کل"
    Public Sub New(IS_Faktor As Boolean)
        ID_Faktor = New V_Object("ID_Faktor", "کد", V_Object.DataType.Int, 0, True, V_Object.List_View_Type.Normal)
        Code_W_Faktor = New V_Object("Code_W_Faktor", "کد فاکتور", True, Table_Type.W_Faktor, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)
        Code_Product = New V_Object("Code_Product", "کد محصول", True, Table_Type.P_Product, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)
        Num_Factor = New V_Object("Num_Factor", "مقدار", V_Object.DataType.Float, 0, True, V_Object.List_View_Type.Normal)
        Code_P_MeasurementUnits = New V_Object("Code_P_MeasurementUnits ", "کد واحد اندازه گیری", True, Table_Type.P_MeasurementUnits, V_Object.List_View_Type.Normal, True, V_Object.DataType.Int)
        Price = New V_Object("Price", "قیمت", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Normal)
        Price_Dis = New V_Object("Price_Dis", "تخفیف", V_Object.DataType.Bigint, 0, True, V_Object.List_View_Type.Normal)
        Tax_Rate = New V_Object("Tax_Rate", "نرخ مالیات", V_Object.DataType.Decimal, 0, False, V_Object.List_View_Type.Normal)
        ' The branch sets only Z_Type, Z_Caption and Z_Name_Table, so both views must expose the
        ' same column names declared above.
        If IS_Faktor Then
            Z_Type = Table_Type.V_Sarrsid_FaktorItems
            Z_Caption = "فاکتورها از نرم افزار سررسید"
            Z_Name_Table = "V_Sarrsid_FaktorItems"
        Else
            Z_Type = Table_Type.V_Sarrsid_KhadamatItems
            Z_Caption = "فاکتور خدمات از نرم افزار سررسید"
            Z_Name_Table = "V_Sarrsid_KhadamatItems"
        End If
        Z_Name_PK = "ID_Faktor"
        ' SQL caption expression that trims the numeric key as text, so an ID_Faktor of 42 is
        ' shown as "42".
        Z_Name_Caption = "Ltrim(ID_Faktor)"
        Z_Name_Form = "frm_V_Sarrsid"
        IS_Identity = False
        IS_Editable = False
        ' Unlike V_IN_Out, printing is turned off for both variants.
        IS_Print = False
        IS_SMS = False
        IS_VOIP = False
        Z_Category = Category.Tax_Box
    End Sub


    Public Property ID_Faktor As V_Object
    Public Property Code_W_Faktor As V_Object
    Public Property Code_Product As V_Object
    Public Property Num_Factor As V_Object
    Public Property Code_P_MeasurementUnits As V_Object
    Public Property Price As V_Object
    Public Property Price_Dis As V_Object
    Public Property Tax_Rate As V_Object
#End Region
End Class
