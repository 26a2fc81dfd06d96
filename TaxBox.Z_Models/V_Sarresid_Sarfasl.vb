' Maps a read-only customer view taken from the Sarresid software onto MVC_Classes. The
' constructor sets the view name, Code_Customer as key and CustomerName as caption. It also turns
' off editing, identity, print, SMS and VOIP. The properties list the view's columns with their
' types, sizes and list-view visibility.
Imports ERP.Public
Imports ERP.Public.EMVC.V_Object.DataType
Public Class V_Sarresid_Sarfasl


    Inherits MVC_Classes

    Public Sub New()

        With Me

            Z_Type = EMVC.Table_Type.V_Sarresid_Sarfasl
            Z_Caption = "سرفصلها از نرم افزار سررسید"
            Z_Name_Table = "V_Sarresid_Sarfasl"
            ' Code_Customer is typed _Counter like other models' keys, but IS_Identity is False
            ' below for this view.
            Z_Name_PK = "Code_Customer"
            Z_Name_Caption = "CustomerName"
            Z_Name_Form = "frm_V_Sarrsid"
            IS_Identity = False
            IS_Editable = False
            IS_Print = False
            IS_SMS = False
            IS_VOIP = False

            Z_Category = EMVC.Category.Di_Accounting

        End With

    End Sub


    Public Property Code_Customer As New EMVC.V_Object("Code_Customer", "کد مشتری", _Counter, 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property CustomerType As New EMVC.V_Object("CustomerType", "نوع شخص خریدار", [Integer], 1, True, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property CustomerName As New EMVC.V_Object("CustomerName", "نام مشتری", NVarchar, 50, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property Mobile As New EMVC.V_Object("Mobile", "همراه", [String], 11, False, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property ADD_Customer As New EMVC.V_Object("ADD_Customer", "آدرس", NVarchar, 150, False, EMVC.V_Object.List_View_Type.IS_hide)


    ''' <summary>
    ''' PostalCode, NationalCode and EconomicalNumber are declared Int64 rather than text, unlike
    ''' Mobile, which is [String] with size 11.
    ''' </summary>
    Public Property PostalCode As New EMVC.V_Object("PostalCode", "کد پستی", [Int64], 12, False, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property NationalCode As New EMVC.V_Object("NationalCode", "کد ملی", [Int64], 15, False, EMVC.V_Object.List_View_Type.IS_hide)


    Public Property EconomicalNumber As New EMVC.V_Object("EconomicalNumber", "شماره اقتصادی", [Int64], 10, False, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property Code_SF As New EMVC.V_Object("Code_SF", "کد مخاطب", _STR, 0, False, EMVC.V_Object.List_View_Type.IS_Show)

End Class
