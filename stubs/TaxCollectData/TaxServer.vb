' STAND-IN: a plain replacement for the tax office's server (the taxpayers' system), which cannot
' be had here. It keeps everything in a folder on this machine, named by the store's server
' address setting (S_Store.TaxServerURL: a file URL such as file:///var/taxoffice, or a path).
'
' The folder:
'   taxpayers/<memory id>.json   a registered memory id: {"economicCode", "nationalId", "name",
'                                "publicKey" (PEM)}; written by Register, or by hand with a key
'                                made by openssl (README)
'   packets/<reference id>.json  every packet received: who sent it, when, the packet, and the
'                                status and errors that its checks gave
'
' Rules:
' - A request names a memory id and is signed (SHA256withRSA) over its payload. The memory id
'   must be registered and the signature must verify against its registered public key, or the
'   request is refused at once with an error (nothing is kept).
' - A packet sent is always kept and given a reference id; it is checked when it arrives and
'   keeps the result, SUCCESS or FAILED with its errors. Checks: taxid is the one made from the
'   memory id, issue day and internal serial (TaxIdentity); indatim and inno present; ins 1-4;
'   tins is the registered economic code of the memory id. Original, corrective and return
'   packets: inty 1-3 and inp 1-7; inty 1 needs the buyer (tob, and bid or tinb); at least one
'   line, each with sstid, am > 0, prdis = am x fee, adis = prdis - dis, vam = adis x vra / 100
'   (within 1), tsstam = adis + vam + odam + olam; header totals (tprdis, tdis, tadis, tvam,
'   todam, tbill) are the sums of the lines; an original's taxid not accepted before. Cancel,
'   corrective and return packets: irtaxid is a valid serial of an accepted, not cancelled,
'   non-cancel packet of the same seller (the latest one of that serial).
' - An inquiry answers the kept status of a reference id sent under the same memory id, else
'   NOT_FOUND. Packets are checked on arrival, so none is ever still in progress.
' - An economic-code look-up finds a code that a registered taxpayer has as economic or national
'   code, or that accepted packets carry as seller (tins) or buyer (tinb, bid); it answers the
'   registered name and the number of such packets.
Imports Newtonsoft.Json
Imports TaxCollectData
Imports TaxCollect.Pub

Namespace TaxCollect
    Public Class TaxServer
        ''' <summary>Takes a signed request (JSON text) and returns the answer (JSON text).</summary>
        Public Shared Function Handle(ServerURL As String, Request As String) As String
            Dim Answer As JObject
            Try
                Dim Folder As String = ServerFolder(ServerURL)
                Dim Envelope As JObject = JObject.Parse(Request)
                Dim MemoryId As String = CStr(Envelope("memoryId"))
                Dim Payload As String = CStr(Envelope("payload"))
                Dim Taxpayer As JObject = Nothing
                If Not String.IsNullOrEmpty(MemoryId) AndAlso MemoryId.All(AddressOf Char.IsLetterOrDigit) AndAlso File.Exists(TaxpayerFile(Folder, MemoryId)) Then
                    Taxpayer = JObject.Parse(File.ReadAllText(TaxpayerFile(Folder, MemoryId)))
                End If
                If Taxpayer Is Nothing Then
                    Answer = Refuse("memory id '" & MemoryId & "' is not registered")
                ElseIf Not TaxSigner.Verify(CStr(Taxpayer("publicKey")), Payload, CStr(Envelope("signature"))) Then
                    Answer = Refuse("the signature does not verify against the key registered for memory id " & MemoryId)
                Else
                    Dim Body As JObject = JObject.Parse(Payload)
                    Select Case CStr(Envelope("action"))
                        Case "send"
                            Answer = Receive(Folder, MemoryId, Taxpayer, Body)
                        Case "inquiry"
                            Answer = Inquire(Folder, MemoryId, CStr(Body("referenceId")))
                        Case "economic-code"
                            Answer = LookUp(Folder, CStr(Body("code")))
                        Case Else
                            Answer = Refuse("unknown request " & CStr(Envelope("action")))
                    End Select
                End If
            Catch ex As Exception
                Answer = Refuse(ex.Message)
            End Try
            Return Answer.ToString(Formatting.None)
        End Function

        ''' <summary>
        ''' Registers a memory id for a taxpayer with a new key pair and returns its private key
        ''' (PEM), as the taxpayers' portal would: the way a store gets a key for tests and tries.
        ''' </summary>
        Public Shared Function Register(ServerURL As String, MemoryId As String, EconomicCode As String, NationalId As String, Name As String) As String
            Dim Folder As String = ServerURL
            Dim Url As Uri = Nothing
            If Uri.TryCreate(ServerURL, UriKind.Absolute, Url) AndAlso Url.IsFile Then Folder = Url.LocalPath
            Directory.CreateDirectory(Path.Combine(Folder, "taxpayers"))
            Dim Keys As String() = TaxSigner.NewKeyPair()
            Dim Taxpayer As New JObject From {{"economicCode", EconomicCode}, {"nationalId", NationalId}, {"name", Name}, {"publicKey", Keys(1)}}
            File.WriteAllText(TaxpayerFile(Folder, MemoryId), Taxpayer.ToString())
            Return Keys(0)
        End Function

        Private Shared Function ServerFolder(ServerURL As String) As String
            Dim Folder As String = If(ServerURL, "").Trim()
            Dim Url As Uri = Nothing
            If Uri.TryCreate(Folder, UriKind.Absolute, Url) Then
                If Not Url.IsFile Then Throw New InvalidOperationException("the stand-in tax server serves a folder on this machine, not " & Folder)
                Folder = Url.LocalPath
            End If
            If Folder = "" OrElse Not Directory.Exists(Folder) Then Throw New InvalidOperationException("tax server not reachable: '" & ServerURL & "'")
            Return Folder
        End Function

        Private Shared Function TaxpayerFile(Folder As String, MemoryId As String) As String
            Return Path.Combine(Folder, "taxpayers", MemoryId.ToUpperInvariant() & ".json")
        End Function

        Private Shared Function Refuse(Message As String) As JObject
            Return New JObject From {{"error", Message}}
        End Function

        Private Shared Function Receive(Folder As String, MemoryId As String, Taxpayer As JObject, Packet As JObject) As JObject
            Dim Errors As List(Of String) = Check(Folder, Taxpayer, MemoryId.ToUpperInvariant(), Packet)
            Dim ReferenceId As String = Guid.NewGuid().ToString()
            Dim Kept As New JObject From {{"referenceId", ReferenceId}, {"memoryId", MemoryId.ToUpperInvariant()}, {"received", DateTime.Now},
                                          {"status", If(Errors.Count = 0, TaxStatus.Success, TaxStatus.Failed)}, {"errors", New JArray(Errors)}, {"packet", Packet}}
            Directory.CreateDirectory(Path.Combine(Folder, "packets"))
            File.WriteAllText(Path.Combine(Folder, "packets", ReferenceId & ".json"), Kept.ToString())
            Return New JObject From {{"referenceId", ReferenceId}}
        End Function

        Private Shared Function Inquire(Folder As String, MemoryId As String, ReferenceId As String) As JObject
            Dim Kept As JObject = Packets(Folder).FirstOrDefault(Function(P) CStr(P("referenceId")) = ReferenceId AndAlso CStr(P("memoryId")) = MemoryId.ToUpperInvariant())
            If Kept Is Nothing Then Return New JObject From {{"referenceId", ReferenceId}, {"status", TaxStatus.NotFound}, {"errors", New JArray()}}
            Return New JObject From {{"referenceId", ReferenceId}, {"status", Kept("status")}, {"errors", Kept("errors")}, {"taxid", Kept("packet")("header")("taxid")}}
        End Function

        Private Shared Function LookUp(Folder As String, Code As String) As JObject
            Dim Registered As JObject = Nothing
            If Directory.Exists(Path.Combine(Folder, "taxpayers")) Then
                Registered = Directory.GetFiles(Path.Combine(Folder, "taxpayers"), "*.json").Select(Function(F) JObject.Parse(File.ReadAllText(F))) _
                    .FirstOrDefault(Function(T) Code <> "" AndAlso (CStr(T("economicCode")) = Code OrElse CStr(T("nationalId")) = Code))
            End If
            Dim Invoices As Integer = Accepted(Folder).Count(Function(P) {"tins", "tinb", "bid"}.Any(Function(F) Code <> "" AndAlso CStr(P("packet")("header")(F)) = Code))
            Return New JObject From {{"code", Code}, {"found", Registered IsNot Nothing OrElse Invoices > 0}, {"registered", Registered IsNot Nothing},
                                     {"name", If(Registered Is Nothing, Nothing, Registered("name"))}, {"invoices", Invoices}}
        End Function

        Private Shared Function Packets(Folder As String) As IEnumerable(Of JObject)
            If Not Directory.Exists(Path.Combine(Folder, "packets")) Then Return New JObject() {}
            Return Directory.GetFiles(Path.Combine(Folder, "packets"), "*.json").Select(Function(F) JObject.Parse(File.ReadAllText(F))) _
                .OrderBy(Function(P) CDate(P("received"))).ToList()
        End Function

        Private Shared Function Accepted(Folder As String) As IEnumerable(Of JObject)
            Return Packets(Folder).Where(Function(P) CStr(P("status")) = TaxStatus.Success).ToList()
        End Function

        Private Shared Function Num(Token As JToken) As Decimal
            If Token Is Nothing OrElse Token.Type = JTokenType.Null Then Return 0
            Return Token.Value(Of Decimal)()
        End Function

        Private Shared Function Check(Folder As String, Taxpayer As JObject, MemoryId As String, Packet As JObject) As List(Of String)
            Dim Errors As New List(Of String)
            Dim H As JObject = TryCast(Packet("header"), JObject)
            If H Is Nothing Then
                Errors.Add("header: missing")
                Return Errors
            End If
            Dim Subject As Integer = CInt(Num(H("ins")))
            Dim TaxId As String = CStr(H("taxid"))
            If Num(H("indatim")) <= 0 Then Errors.Add("indatim: required")
            If Num(H("inno")) <= 0 Then Errors.Add("inno: required")
            If Errors.Count = 0 AndAlso TaxId <> TaxIdentity.Make(MemoryId, TaxIdentity.FromMilliseconds(CLng(Num(H("indatim")))), CLng(Num(H("inno")))) Then
                Errors.Add("taxid: '" & TaxId & "' is not the serial of memory id " & MemoryId & ", issue day and inno")
            End If
            If Subject < TaxSubject.Original OrElse Subject > TaxSubject.Return Then Errors.Add("ins: must be 1 to 4")
            If CStr(H("tins")) <> CStr(Taxpayer("economicCode")) Then Errors.Add("tins: '" & CStr(H("tins")) & "' is not the economic code of memory id " & MemoryId)
            Dim Earlier As List(Of JObject) = Accepted(Folder).ToList()

            If Subject <> TaxSubject.Cancel Then
                If Num(H("inty")) < 1 OrElse Num(H("inty")) > 3 Then Errors.Add("inty: must be 1 to 3")
                If Num(H("inp")) < 1 OrElse Num(H("inp")) > 7 Then Errors.Add("inp: must be 1 to 7")
                If Num(H("inty")) = 1 AndAlso (Num(H("tob")) < 1 OrElse String.IsNullOrEmpty(CStr(H("bid"))) AndAlso String.IsNullOrEmpty(CStr(H("tinb")))) Then
                    Errors.Add("buyer: an invoice of type 1 needs tob, and bid or tinb")
                End If
                Dim Lines As JArray = If(TryCast(Packet("body"), JArray), New JArray())
                If Lines.Count = 0 Then Errors.Add("body: no lines")
                Dim Sums As New Dictionary(Of String, Decimal) From {{"prdis", 0}, {"dis", 0}, {"adis", 0}, {"vam", 0}, {"odam", 0}, {"tsstam", 0}}
                For I As Integer = 0 To Lines.Count - 1
                    Dim L As JToken = Lines(I)
                    Dim Name As String = "line " & (I + 1) & ": "
                    If String.IsNullOrEmpty(CStr(L("sstid"))) Then Errors.Add(Name & "sstid required")
                    If Num(L("am")) <= 0 Then Errors.Add(Name & "am must be above 0")
                    If Num(L("prdis")) <> Num(L("am")) * Num(L("fee")) Then Errors.Add(Name & "prdis is not am x fee")
                    If Num(L("adis")) <> Num(L("prdis")) - Num(L("dis")) Then Errors.Add(Name & "adis is not prdis - dis")
                    If Math.Abs(Num(L("vam")) - Num(L("adis")) * Num(L("vra")) / 100) >= 1 Then Errors.Add(Name & "vam is not adis x vra / 100")
                    If Num(L("tsstam")) <> Num(L("adis")) + Num(L("vam")) + Num(L("odam")) + Num(L("olam")) Then Errors.Add(Name & "tsstam is not adis + vam + odam + olam")
                    For Each Key As String In Sums.Keys.ToList()
                        Sums(Key) += Num(L(Key)) + If(Key = "odam", Num(L("olam")), 0)
                    Next
                Next
                For Each Total In {({"tprdis", "prdis"}), ({"tdis", "dis"}), ({"tadis", "adis"}), ({"tvam", "vam"}), ({"todam", "odam"}), ({"tbill", "tsstam"})}
                    If Num(H(Total(0))) <> Sums(Total(1)) Then Errors.Add(Total(0) & ": " & Num(H(Total(0))) & " is not the sum of the lines (" & Sums(Total(1)) & ")")
                Next
                If Subject = TaxSubject.Original AndAlso Earlier.Any(Function(P) CStr(P("packet")("header")("taxid")) = TaxId AndAlso Num(P("packet")("header")("ins")) = TaxSubject.Original) Then
                    Errors.Add("taxid: '" & TaxId & "' was already accepted")
                End If
            End If

            If Subject = TaxSubject.Cancel OrElse Subject = TaxSubject.Corrective OrElse Subject = TaxSubject.Return Then
                Dim Reference As String = CStr(H("irtaxid"))
                Dim Target As JObject = Earlier.LastOrDefault(Function(P) CStr(P("packet")("header")("taxid")) = Reference AndAlso Num(P("packet")("header")("ins")) <> TaxSubject.Cancel)
                If Not TaxIdentity.IsValid(Reference) Then
                    Errors.Add("irtaxid: '" & Reference & "' is not a valid tax serial")
                ElseIf Target Is Nothing Then
                    Errors.Add("irtaxid: no accepted invoice has serial " & Reference)
                ElseIf CStr(Target("packet")("header")("tins")) <> CStr(H("tins")) Then
                    Errors.Add("irtaxid: invoice " & Reference & " is another seller's")
                ElseIf Earlier.Any(Function(P) Num(P("packet")("header")("ins")) = TaxSubject.Cancel AndAlso CStr(P("packet")("header")("irtaxid")) = Reference AndAlso CDate(P("received")) > CDate(Target("received"))) Then
                    Errors.Add("irtaxid: invoice " & Reference & " is cancelled")
                End If
            End If
            Return Errors
        End Function
    End Class
End Namespace
