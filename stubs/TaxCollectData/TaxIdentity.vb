' STAND-IN: part of a replacement for the tax office's client library (TaxCollectData), which
' cannot be had here. The tax serial's layout is the stand-in's own (see TaxServer.vb).

Namespace TaxCollectData
    ''' <summary>
    ''' The tax serial (taxid) of an invoice: the memory id (6 characters), the issue day as days
    ''' since 1970-01-01 (5 hex digits), the internal serial (10 hex digits) and a Luhn check digit
    ''' over the decimal character codes of the 21 characters before it: 22 characters.
    ''' </summary>
    Public Class TaxIdentity
        Private Shared ReadOnly Epoch As New DateTime(1970, 1, 1)

        Public Shared Function Make(MemoryId As String, Issued As DateTime, Serial As Long) As String
            Dim Text As String = If(MemoryId, "").ToUpperInvariant() & CLng((Issued.Date - Epoch).TotalDays).ToString("X5") & Serial.ToString("X10")
            Return Text & CheckDigit(Text)
        End Function

        ''' <summary>True when the serial has 22 characters and its check digit fits.</summary>
        Public Shared Function IsValid(TaxId As String) As Boolean
            Return TaxId IsNot Nothing AndAlso TaxId.Length = 22 AndAlso TaxId.Substring(21) = CheckDigit(TaxId.Substring(0, 21))
        End Function

        ''' <summary>Issue time as milliseconds since 1970-01-01, as the packet's indatim carries it.</summary>
        Public Shared Function ToMilliseconds(Issued As DateTime) As Long
            Return CLng((Issued - Epoch).TotalMilliseconds)
        End Function

        Public Shared Function FromMilliseconds(Milliseconds As Long) As DateTime
            Return Epoch.AddMilliseconds(Milliseconds)
        End Function

        Private Shared Function CheckDigit(Text As String) As String
            Dim Digits As String = String.Concat(Text.Select(Function(C) AscW(C).ToString()))
            Dim Sum As Integer = 0
            For I As Integer = 0 To Digits.Length - 1
                ' Luhn: double every second digit counted from the right, where the check digit
                ' will stand.
                Dim D As Integer = AscW(Digits(Digits.Length - 1 - I)) - 48
                If I Mod 2 = 0 Then D = If(D * 2 > 9, D * 2 - 9, D * 2)
                Sum += D
            Next
            Return ((10 - Sum Mod 10) Mod 10).ToString()
        End Function
    End Class
End Namespace
