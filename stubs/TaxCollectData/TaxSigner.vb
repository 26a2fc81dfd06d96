' STAND-IN: part of a replacement for the tax office's client library (TaxCollectData), which
' cannot be had here. Written from what TaxBox.Z_TaxCollecting needs; see TaxServer.vb for the
' rules of the stand-in server.
Imports Org.BouncyCastle.Asn1
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.X509

Namespace TaxCollectData
    ''' <summary>
    ''' RSA keys as PEM text (with or without line breaks: a store keeps its key with the breaks
    ''' removed) and SHA256withRSA signatures in Base64.
    ''' </summary>
    Public Class TaxSigner
        Public Shared Function Sign(PrivateKeyPem As String, Text As String) As String
            Dim Signer As ISigner = SignerUtilities.GetSigner("SHA256withRSA")
            Signer.Init(True, ReadKey(PrivateKeyPem))
            Dim Data As Byte() = System.Text.Encoding.UTF8.GetBytes(Text)
            Signer.BlockUpdate(Data, 0, Data.Length)
            Return Convert.ToBase64String(Signer.GenerateSignature())
        End Function

        Public Shared Function Verify(PublicKeyPem As String, Text As String, Signature As String) As Boolean
            Try
                Dim Signer As ISigner = SignerUtilities.GetSigner("SHA256withRSA")
                Signer.Init(False, ReadKey(PublicKeyPem))
                Dim Data As Byte() = System.Text.Encoding.UTF8.GetBytes(Text)
                Signer.BlockUpdate(Data, 0, Data.Length)
                Return Signer.VerifySignature(Convert.FromBase64String(Signature))
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Reads "PRIVATE KEY" (PKCS#8), "RSA PRIVATE KEY" (PKCS#1) or "PUBLIC KEY".</summary>
        Public Shared Function ReadKey(Pem As String) As AsymmetricKeyParameter
            Dim Start As Integer = If(Pem, "").IndexOf("-----BEGIN ")
            If Start < 0 Then Throw New ArgumentException("the key is not PEM text")
            Dim Label As String = Pem.Substring(Start + 11, Pem.IndexOf("-----", Start + 11) - Start - 11)
            Dim BodyStart As Integer = Start + 16 + Label.Length
            Dim BodyEnd As Integer = Pem.IndexOf("-----END ", BodyStart)
            If BodyEnd < 0 Then Throw New ArgumentException("the key's PEM text has no end line")
            Dim Der As Byte() = Convert.FromBase64String(New String(Pem.Substring(BodyStart, BodyEnd - BodyStart).Where(Function(C) Not Char.IsWhiteSpace(C)).ToArray()))
            Select Case Label
                Case "PRIVATE KEY"
                    Return PrivateKeyFactory.CreateKey(Der)
                Case "RSA PRIVATE KEY"
                    Dim K = RsaPrivateKeyStructure.GetInstance(Asn1Object.FromByteArray(Der))
                    Return New RsaPrivateCrtKeyParameters(K.Modulus, K.PublicExponent, K.PrivateExponent, K.Prime1, K.Prime2, K.Exponent1, K.Exponent2, K.Coefficient)
                Case "PUBLIC KEY"
                    Return PublicKeyFactory.CreateKey(Der)
            End Select
            Throw New ArgumentException("unknown key type: " & Label)
        End Function

        ''' <summary>A new RSA key pair as PEM text: (private PKCS#8, public).</summary>
        Public Shared Function NewKeyPair() As String()
            Dim Generator As New RsaKeyPairGenerator()
            Generator.Init(New KeyGenerationParameters(New SecureRandom(), 2048))
            Dim Pair As AsymmetricCipherKeyPair = Generator.GenerateKeyPair()
            Return {Pem("PRIVATE KEY", PrivateKeyInfoFactory.CreatePrivateKeyInfo(Pair.Private).GetDerEncoded()),
                    Pem("PUBLIC KEY", SubjectPublicKeyInfoFactory.CreateSubjectPublicKeyInfo(Pair.Public).GetDerEncoded())}
        End Function

        Private Shared Function Pem(Label As String, Der As Byte()) As String
            Return "-----BEGIN " & Label & "-----" & vbLf & Convert.ToBase64String(Der, Base64FormattingOptions.InsertLineBreaks).Replace(vbCrLf, vbLf) & vbLf & "-----END " & Label & "-----" & vbLf
        End Function
    End Class
End Namespace
