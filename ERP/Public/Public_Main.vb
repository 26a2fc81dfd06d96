Imports System.Security.Cryptography
Imports System.Text

Namespace [Public]

    ''' <summary>Helpers of the framework that the program calls as ERP.Public.Public_Main.PM_*.</summary>
    Public Module Public_Main

        ''' <summary>A database NULL (DBNull) becomes Nothing; any other value comes back as it is.</summary>
        Public Function PM_Null_Load(ByVal Value As Object) As Object
            If TypeOf Value Is DBNull Then Return Nothing
            Return Value
        End Function

        ''' <summary>Today in the Persian calendar, as yyyy/MM/dd.</summary>
        Public ReadOnly Property PM_Date As String
            Get
                Dim P As New Globalization.PersianCalendar
                Return String.Format("{0:0000}/{1:00}/{2:00}", P.GetYear(Now), P.GetMonth(Now), P.GetDayOfMonth(Now))
            End Get
        End Property

        ''' <summary>
        ''' Encrypts Text with a key derived from Key (AES, random IV kept in front of the cipher
        ''' text), as Base64. Nothing or "" stays "".
        ''' </summary>
        Public Function PM_EncryptStr(ByVal Text As String, ByVal Key As String) As String
            If String.IsNullOrEmpty(Text) Then Return ""
            Using A As Aes = Make_Aes(Key)
                A.GenerateIV()
                Using E As ICryptoTransform = A.CreateEncryptor()
                    Dim Plain() As Byte = Encoding.UTF8.GetBytes(Text)
                    Dim Cipher() As Byte = E.TransformFinalBlock(Plain, 0, Plain.Length)
                    Dim All(A.IV.Length + Cipher.Length - 1) As Byte
                    A.IV.CopyTo(All, 0)
                    Cipher.CopyTo(All, A.IV.Length)
                    Return Convert.ToBase64String(All)
                End Using
            End Using
        End Function

        ''' <summary>The inverse of PM_EncryptStr; Nothing when Text is empty or the key does not fit.</summary>
        Public Function PM_DecryptStr(ByVal Text As String, ByVal Key As String) As String
            If String.IsNullOrEmpty(Text) Then Return Nothing
            Try
                Dim All() As Byte = Convert.FromBase64String(Text)
                Using A As Aes = Make_Aes(Key)
                    Dim IV(15) As Byte
                    Array.Copy(All, IV, 16)
                    A.IV = IV
                    Using D As ICryptoTransform = A.CreateDecryptor()
                        Return Encoding.UTF8.GetString(D.TransformFinalBlock(All, 16, All.Length - 16))
                    End Using
                End Using
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Function Make_Aes(ByVal Key As String) As Aes
            Dim A As Aes = Aes.Create()
            Using H As SHA256 = SHA256.Create()
                A.Key = H.ComputeHash(Encoding.UTF8.GetBytes(If(Key, "")))
            End Using
            Return A
        End Function

    End Module

End Namespace
