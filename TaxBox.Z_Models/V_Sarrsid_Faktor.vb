' Maps the invoice views read from the Sarresid software onto MVC_Classes. One class serves both
' the goods-invoice view and the services view, chosen by the constructor's Boolean, and both
' share the key, caption, form, flags and columns. Both variants are read-only and turn off print,
' SMS and VOIP. They reuse the form name frm_V_Sarrsid, which V_Sarresid_Sarfasl also uses.
Imports ERP.Public
Imports ERP.Public.EMVC.V_Object.DataType
Public Class V_Sarrsid_Faktor


    Inherits MVC_Classes

    Public Sub New(ByVal IS_Faktor As Boolean)

        With Me

            ' True selects Table_Type.V_Sarrsid_Faktor and the view V_Sarrsid_Faktor, and False
            ' selects V_Sarrsid_Khadamat. The same column list below is used for both views, so it
            ' has to fit each of them.
            If IS_Faktor = True Then
                Z_Type = EMVC.Table_Type.V_Sarrsid_Faktor
                Z_Caption = "فاکتورها از نرم افزار سررسید"
                Z_Name_Table = "V_Sarrsid_Faktor"
            Else
                Z_Type = EMVC.Table_Type.V_Sarrsid_Khadamat
                Z_Caption = "فاکتور خدمات از نرم افزار سررسید"
                Z_Name_Table = "V_Sarrsid_Khadamat"
            End If

            Z_Name_PK = "Code_W_Faktor"
            ' The caption is an LTRIM expression over the key column rather than a bare column
            ' name, so the invoice code, trimmed on the left, serves as the display caption.
            Z_Name_Caption = "Ltrim(Code_W_Faktor)"
            Z_Name_Form = "frm_V_Sarrsid"
            IS_Identity = False
            IS_Editable = False
            IS_Print = False
            IS_SMS = False
            IS_VOIP = False

            Z_Category = EMVC.Category.Financial

        End With

    End Sub


    Public Property Code_W_Faktor As New EMVC.V_Object("Code_W_Faktor", "کد فاکتور", _Counter, 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property SN_Factor As New EMVC.V_Object("SN_Factor", "سربال صورتحساب", _STR, 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property Date_W_Faktor As New EMVC.V_Object("Date_W_Faktor", "تاریخ صدور", [DateTime], 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    ''' <summary>
    ''' Links to Table_Type.S_Customer, while CustomerName, NationalCode and the other buyer columns
    ''' that follow are carried directly in the view.
    ''' </summary>
    Public Property Code_S_Customer As New EMVC.V_Object("Code_S_Customer", "خریدار", False, Table_Type.S_Customer, EMVC.V_Object.List_View_Type.IS_Show, True, _STR)


    Public Property CustomerName As New EMVC.V_Object("CustomerName", "نام مشتری", NVarchar, 50, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property NationalCode As New EMVC.V_Object("NationalCode", "کد ملی", [Int64], 15, False, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property PostalCode As New EMVC.V_Object("PostalCode", "کد پستی", [Int64], 15, False, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property EconomicalNumber As New EMVC.V_Object("EconomicalNumber", "شماره اقتصادی", [Int64], 15, False, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property ShortDescription As New EMVC.V_Object("ShortDescription", "توضیحات کوتاه", NVarchar, 20000, False, EMVC.V_Object.List_View_Type.IS_Show)


    ''' <summary>
    ''' The three totals are [Long] with size 0, like the other numeric and date columns whose size
    ''' is left at 0.
    ''' </summary>
    Public Property SUM_Dis As New EMVC.V_Object("SUM_Dis", "مبلغ تخفیفات", [Long], 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property SUM_TaxA As New EMVC.V_Object("SUM_TaxA", "مجموع مالیات ارزش افزوده", [Long], 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property SUM_End As New EMVC.V_Object("SUM_End", "مجموع صورتحساب", [Long], 0, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property FaktorType As New EMVC.V_Object("FaktorType", "نوع صورتحساب", [Integer], 1, True, EMVC.V_Object.List_View_Type.IS_Show)


    Public Property CustomerType As New EMVC.V_Object("CustomerType", "نوع شخص خریدار", [Integer], 1, True, EMVC.V_Object.List_View_Type.IS_Show)

End Class
