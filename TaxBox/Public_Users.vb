' Extends the shared user class with this application's form permissions. Load_ENC decrypts the
' user's token string into codes. Load_Form_Class must run after it, turning those codes into one
' Form_Access entry per category and per table type. Check_User_Access then looks entries up by
' form name.
Imports ERP.Tools.Public_Users
Imports ERP.Public
Imports TaxBox.Z_Models

Public Class Public_Users
    Inherits ERP.Tools.Public_Users

    Public Enum Enum_Level_User
        Level1 = 1
        Level2 = 2
        Level3 = 3
        Level4 = 4
    End Enum

    ''' <summary>
    ''' Linear search that returns the first entry whose name equals the object's form name, or
    ''' Nothing when none matches.
    ''' </summary>
    Public Function Check_User_Access(xCls_Object As EMVC) As Form_Access
        Dim xAccess As Form_Access = Nothing
        For i As Integer = 0 To Z_Form_Access.Count - 1
            If Z_Form_Access(i).Name = xCls_Object.Z_Name_Form Then
                xAccess = Z_Form_Access(i)
                Exit For
            End If
        Next

        Return xAccess
    End Function

    Public Sub Load_ENC(ByVal En_C As String, ByVal User_Hash As String)
        ' Empty input or a failed decryption leaves the previous tokens in place.
        If En_C = Nothing Then Exit Sub
        Dim Token As String = ERP.Public.Public_Main.PM_DecryptStr(En_C, User_Hash)
        If Token <> Nothing Then
            Z_ENC_Acces = Token.Split(",")
        End If
    End Sub

    Public Sub Load_Form_Class()
        Dim xClass As New MVC_Classes
        Dim xCategory As MVC_Classes.Category
        For Each xCategory In [Enum].GetValues(GetType(MVC_Classes.Category))
            Dim Code_Category As Integer = xCategory
            Z_Form_Access.Add(New Form_Access(Code_Category, xCategory.ToString(), xClass.Get_Category(Code_Category)))
        Next
        ' Distinct stops enum names that share a value from producing duplicate entries.
        For Each xTable_Type As MVC_Classes.Table_Type In [Enum].GetValues(GetType(MVC_Classes.Table_Type)).Cast(Of MVC_Classes.Table_Type)().Distinct()
            Try
                xClass = Mdl_Public.Load_Class(xTable_Type)
                If xClass Is Nothing Then Continue For
                Dim xAccess As New Form_Access(xClass.Z_Type, xClass.Z_Name_Form, xClass.Z_Caption, xClass.Z_Category)

                For i As Integer = 0 To Z_ENC_Acces.Length - 1
                    ' A token of exactly four characters holds a level digit and a three-digit
                    ' type, compared as numbers, so "2105" grants level 2 (new) to type 105.
                    If Len(Z_ENC_Acces(i)) = 4 AndAlso Right(Z_ENC_Acces(i), 3) = CDbl(xClass.Z_Type) Then

                        If Left(Z_ENC_Acces(i), 1) = CStr(MVC_Level_Access.Level1) Then xAccess.IS_List = True
                        If Left(Z_ENC_Acces(i), 1) = CStr(MVC_Level_Access.Level2) Then xAccess.IS_New = True
                        If Left(Z_ENC_Acces(i), 1) = CStr(MVC_Level_Access.Level3) Then xAccess.IS_Edit = True
                        If Left(Z_ENC_Acces(i), 1) = CStr(MVC_Level_Access.Level4) Then xAccess.IS_Delete = True
                        If Left(Z_ENC_Acces(i), 1) = CStr(MVC_Level_Access.Level5) Then xAccess.IS_Print = True

                    End If
                Next
                Z_Form_Access.Add(xAccess)


            Catch ex As Exception
                ' Any failure here, such as a non-numeric token, shows a message and skips that
                ' table type.
                MsgBox(ex.Message & xClass.Z_Name_Table)
            End Try

        Next


    End Sub

End Class
