' STAND-IN: replacement for the tax office's client library (TaxCollectData.Library), which cannot
' be had here. Each request is signed with the store's private key and handed to the stand-in
' server (TaxCollect.TaxServer) at the store's server address; see TaxServer.vb for its rules.
Imports Newtonsoft.Json
Imports TaxCollectData

Namespace TaxCollectData.Library
    ''' <summary>
    ''' A store's connection to the taxpayers' system: its server address, its memory id (the
    ''' store's TaxID) and its private key (PEM text). Every answer is a JSON object; a refused
    ''' request answers {"error": text}.
    ''' </summary>
    Public Class TaxApiClient
        Private ReadOnly ServerURL As String
        Private ReadOnly MemoryId As String
        Private ReadOnly PrivateKey As String

        Public Sub New(ServerURL As String, MemoryId As String, PrivateKey As String)
            Me.ServerURL = ServerURL
            Me.MemoryId = MemoryId
            Me.PrivateKey = PrivateKey
        End Sub

        ''' <summary>Sends {"header": {...}, "body": [...]}; answers {"referenceId": id}.</summary>
        Public Function SendInvoice(Packet As JObject) As JObject
            Return Request("send", Packet)
        End Function

        ''' <summary>Answers {"status": SUCCESS, FAILED or NOT_FOUND, "errors": [...], "taxid": serial}.</summary>
        Public Function Inquiry(ReferenceId As String) As JObject
            Return Request("inquiry", New JObject From {{"referenceId", ReferenceId}})
        End Function

        ''' <summary>Answers {"found", "name", "registered", "invoices"} for an economic or national code.</summary>
        Public Function EconomicCode(Code As String) As JObject
            Return Request("economic-code", New JObject From {{"code", Code}})
        End Function

        Private Function Request(Action As String, Body As JObject) As JObject
            Try
                Dim Payload As String = Body.ToString(Formatting.None)
                Dim Envelope As New JObject From {{"action", Action}, {"memoryId", MemoryId}, {"payload", Payload},
                                                  {"signature", TaxSigner.Sign(PrivateKey, Payload)}}
                Return JObject.Parse(TaxCollect.TaxServer.Handle(ServerURL, Envelope.ToString(Formatting.None)))
            Catch ex As Exception
                Return New JObject From {{"error", ex.Message}}
            End Try
        End Function
    End Class
End Namespace
