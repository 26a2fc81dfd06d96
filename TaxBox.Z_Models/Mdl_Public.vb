''' <summary>
''' Rights levels: the first digit of an access code (level digit + Z_Type) in the user's list.
''' </summary>
Public Enum MVC_Level_Access
    ''' <summary>
    ''' Each value equals the level digit at the front of an access code, so only digits 1 to 5 map
    ''' to a member. For example, a code written as "4" followed by a Z_Type of 17, giving "417",
    ''' reads as Level4.
    ''' </summary>
    Level1 = 1
    Level2 = 2
    Level3 = 3
    Level4 = 4
    Level5 = 5
End Enum

''' <summary>
''' Members of a Public Module can be called without the module name, so Load_Class is used directly
''' wherever the model factory is needed.
''' </summary>
Public Module Mdl_Public

    ''' <summary>
    ''' The model of a table type (each alias gives the same model); Nothing for 0, the reports that
    ''' no model stands for, and any other value.
    ''' </summary>
    Public Function Load_Class(ByVal Noe_Table As MVC_Classes.Table_Type) As MVC_Classes
        ' Every case creates a new instance, so each caller gets its own model whose column
        ' objects it can fill without affecting another caller's copy.
        Select Case Noe_Table
            Case MVC_Classes.Table_Type.S_User_Setting : Return New S_User_Setting
            Case MVC_Classes.Table_Type.S_Store : Return New S_Store
            Case MVC_Classes.Table_Type.S_Country : Return New S_Country
            Case MVC_Classes.Table_Type.S_City : Return New S_City
            Case MVC_Classes.Table_Type.S_Cashier : Return New S_Cashier
            Case MVC_Classes.Table_Type.S_Customer : Return New S_Customer
            Case MVC_Classes.Table_Type.S_Bank : Return New S_Bank
            Case MVC_Classes.Table_Type.S_POS : Return New S_POS
            Case MVC_Classes.Table_Type.P_Product : Return New P_Product
            Case MVC_Classes.Table_Type.P_TaxCategory : Return New P_TaxCategory
            Case MVC_Classes.Table_Type.P_MeasurementUnits : Return New P_MeasurementUnits
            Case MVC_Classes.Table_Type.P_Category : Return New P_Category
            Case MVC_Classes.Table_Type.W_Provider : Return New W_Provider
            Case MVC_Classes.Table_Type.W_Input : Return New W_Input
            Case MVC_Classes.Table_Type.W_Faktor : Return New W_Faktor
            Case MVC_Classes.Table_Type.W_Faktor_Items : Return New W_Faktor_Items
            Case MVC_Classes.Table_Type.W_Return : Return New W_Return
            Case MVC_Classes.Table_Type.W_Revoke : Return New W_Revoke
            Case MVC_Classes.Table_Type.SH_Order : Return New SH_Order
            Case MVC_Classes.Table_Type.SH_Order_Items : Return New SH_Order_Items
            Case MVC_Classes.Table_Type.SH_Payment_Pos : Return New SH_Payment_Pos
            Case MVC_Classes.Table_Type.V_IN_Out : Return New V_IN_Out
            ' Two table types share the V_Sarrsid_Faktor class. The Boolean passed to its
            ' constructor is what tells them apart: True here, False for V_Sarrsid_Khadamat below.
            Case MVC_Classes.Table_Type.V_Sarrsid_Faktor : Return New V_Sarrsid_Faktor(True)
            Case MVC_Classes.Table_Type.V_Sarrsid_Khadamat : Return New V_Sarrsid_Faktor(False)
            Case MVC_Classes.Table_Type.V_Sarresid_Sarfasl : Return New V_Sarresid_Sarfasl
            ' The item classes follow the same pairing: True for V_Sarrsid_FaktorItems and False
            ' for V_Sarrsid_KhadamatItems.
            Case MVC_Classes.Table_Type.V_Sarrsid_FaktorItems : Return New V_Sarrsid_FaktorItems(True)
            Case MVC_Classes.Table_Type.V_Sarrsid_KhadamatItems : Return New V_Sarrsid_FaktorItems(False)
        End Select
        ' Any value not matched above falls through to here. Callers must test the result for
        ' Nothing before reading its properties.
        Return Nothing
    End Function

End Module
