' Binds the shared barcode box to this application's product data. The constructor wires the box's
' lookup events to product queries, and the load handler reloads the table class once Table_Type
' is set. Clicking the box opens a picker whose code becomes the value. Lookups by barcode or code
' fill in the name, price, serial and product code, and clear them when nothing is found.
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports TaxBox.Z_Models
Imports TaxBox.Public_Data
Imports TaxBox.Z_Models.Mdl_Public
Imports ERP.Tools
Imports ERP.Public.EMVC
Public Class UC_Barcode
    Inherits ERP.Tools.UC_Barcode

    Public P_Product As New P_Product
    Public Property Table_Type As MVC_Classes.Table_Type

    Private Sub UC_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Table_Type stays 0 until it is set, and in that case no class is loaded here.
        If Table_Type = 0 Then Exit Sub
        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
    End Sub
    Public Sub New()

        MVC_Classes = MVC_MDLS.Load_Class(Table_Type)
        AddHandler Me.Z_Get_Barcode, AddressOf UC_Evet_Get_Barcode
        AddHandler Me.Z_Get_Data_Set, AddressOf UC_Events.UC_Evet_Get_Data_Set
        AddHandler Me.Z_Get_Max_Code, AddressOf UC_Events.UC_Evet_Get_Max_Code
        AddHandler Me.Z_Get_Data_By_Name, AddressOf UC_Evet_Get_Data_By_Name
        AddHandler Me.Z_Get_List_Name, AddressOf UC_Events.UC_Evet_Get_List_Name

    End Sub

    Private Sub UC_Z_Click(Sender As UC_Barcode, ByRef xCode As String) Handles Me.Z_Click
        ' The picker's numeric result is converted to the code string.
        xCode = SMA_Show(Sender.MVC_Classes.Z_Type)
    End Sub
    Public Shadows Sub UC_Evet_Get_Barcode(ByVal sender As Object, ByVal IS_Code As Boolean, ByRef Serial As String, ByRef Name_Data As String, ByRef Last_Price As Double, ByRef Code_Product As Double)
        If sender.MVC_Classes Is Nothing Then sender.MVC_Classes = MVC_MDLS.Load_Class(CInt(sender.Table_Type))
        ' When IS_Code is set, the product is looked up by the box's code; otherwise it is looked
        ' up by the scanned serial.
        If IS_Code Then
            P_Product = UC_Events.Get_Product(Nothing, sender.Value)
        Else
            P_Product = UC_Events.Get_Product(Serial)
        End If
        If P_Product Is Nothing Then
            ' On a miss the outputs are cleared, but Last_Price keeps its incoming value.
            Name_Data = Nothing
            sender.Value = Nothing
            Serial = Nothing
            Code_Product = 0
            Exit Sub
        End If

        Last_Price = P_Product.Price.Value_NotNull
        Name_Data = P_Product.Name_Product.Value
        Serial = P_Product.Gtin.Value_NotNull
        Code_Product = P_Product.Code_Product.Value

    End Sub

    Public Shadows Sub UC_Evet_Get_Data_By_Name(ByVal sender As Object, ByRef Code_Data As String, ByRef Name_Data As String)
        Code_Data = UC_Events.Get_Product_Barcode(Name_Data)
    End Sub

End Class
