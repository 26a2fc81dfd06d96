' Event handlers that list controls attach to answer data requests: each one reads the late-bound
' sender's MVC_Classes, calls a data helper and returns the result through a ByRef parameter. Only
' the name handler loads MVC_Classes when it is missing, so the other handlers rely on the control
' or an earlier name request having set it. The module also looks up products by barcode or code.
Imports ERP.Public
Imports TaxBox.Z_Models
Module UC_Events

    ''' <summary>
    ''' The sender must expose MVC_Classes, Table_Type and Value. The loaded class is stored back on
    ''' the sender, so later handlers reuse it.
    ''' </summary>
    Public Sub UC_Evet_Get_Data_Name(sender As Object, ByRef Name_Data As String)
        If sender.MVC_Classes Is Nothing Then
            sender.MVC_Classes = MVC_MDLS.Load_Class(sender.Table_Type)
        End If
        Name_Data = Data_Name_Find(sender.MVC_Classes, sender.Value)

    End Sub
    Public Sub UC_Evet_Get_Data_Set(sender As Object, ByRef Data_Table As DataTable)

        Data_List(sender.MVC_Classes, Data_Table, Nothing, Nothing, Nothing, Nothing, Nothing, False)

    End Sub
    Public Sub UC_Evet_Get_Max_Code(sender As Object, ByRef Code_Max As Double)
        Code_Max = Data_Max(sender.MVC_Classes)
    End Sub
    Public Sub UC_Evet_Get_Data_Code_By_Name(sender As Object, ByRef Code_Data As Double, ByRef Name_Data As String)
        Code_Data = Data_Code_Find(sender.MVC_Classes, Name_Data)
    End Sub
    Public Sub UC_Evet_Delete_By_Code(sender As Object, Code_Data As Double, ByRef IS_OK As Boolean)
        IS_OK = Data_Delete(sender.MVC_Classes, Code_Data)
    End Sub
    Public Sub UC_Evet_Get_List_Name(sender As Object, ByRef Data_Table As DataTable, Name_Data As String, ByRef IS_OK As Boolean)
        IS_OK = Data_List_Name(sender.MVC_Classes, Name_Data, Data_Table)
    End Sub
    ''' <summary>
    ''' Returns Nothing when neither input is usable; Val gives 0 for non-numeric text, so
    ''' Get_Product("abc") returns Nothing. A nonzero code wins over the barcode: Get_Product("",
    ''' 15) skips the barcode lookup and loads product 15.
    ''' </summary>
    Public Function Get_Product(Barcode As String, Optional Code_Data As Double = 0) As P_Product
        If Val(Barcode) = 0 And Code_Data = 0 Then
            Return Nothing
        End If
        Dim MVC As New P_Product

        If Code_Data = 0 Then
            Code_Data = Data_Barcode(Barcode)
        End If

        ' A barcode lookup that yields 0 counts as no match.
        If Code_Data = 0 Then
            Return Nothing
        End If
        If Data_Get(MVC, Code_Data) = False Then
            Return Nothing
        End If
        Return MVC

    End Function
    Public Function Get_Product_Barcode(Name_Product As String) As String
        ' In VB an empty string compares equal to Nothing, so "" also returns Nothing without a
        ' lookup.
        If Name_Product = Nothing Then
            Return Nothing
        End If
        Return Data_Get_Barcode_By_Name(Name_Product)
    End Function


End Module
