' STAND-IN: part of a replacement for the tax office's client library, which cannot be had here:
' the values that the client and the stand-in server share.

Namespace TaxCollect.Pub
    ''' <summary>The subject of an invoice packet (its header's "ins").</summary>
    Public Enum TaxSubject
        Original = 1
        Corrective = 2
        Cancel = 3
        [Return] = 4
    End Enum

    ''' <summary>The status that an inquiry answers for a packet.</summary>
    Public Class TaxStatus
        Public Const Success As String = "SUCCESS"
        Public Const Failed As String = "FAILED"
        Public Const NotFound As String = "NOT_FOUND"
    End Class
End Namespace
