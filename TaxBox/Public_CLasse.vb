''' <summary>
''' Holds a product record keyed by product code, color code and size plus a serial, and a module
''' exposing a shared user object and a fixed setting key.
''' </summary>
Public Class Product_SUB
    Public Property Code_Product As Double
    Public Property Code_P_Color As Integer
    Public Property Code_Size As Integer
    Public Property Serial As String
End Class
Module Public_CLasse

    Public E_Users As New Public_Users

    Public Function PM_Save_Setting() As String
        Return "Save_Setting"
    End Function
End Module
