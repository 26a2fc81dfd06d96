Imports Newtonsoft.Json.Linq
Imports TaxBox.Z_Models
Imports TaxCollect.Pub
Imports TaxCollectData
Imports TaxCollectData.Library

''' <summary>
''' A store's link to the taxpayers' system: sends its invoices, cancellations and returns, signed
''' with the store's private key, and reads the replies. PrivateKey is the store's key as PEM text,
''' TaxServerURL the system's address and TaxID the store's memory id.
''' </summary>
Public Class Z_TaxCollecting
    Private ReadOnly Client As TaxApiClient

    Public Sub New(PrivateKey As String, TaxServerURL As String, TaxID As String)
        Client = New TaxApiClient(TaxServerURL, TaxID, PrivateKey)
    End Sub

    ''' <summary>What the system knows of an economic or national code, as a text to show.</summary>
    Public Function Get_Info_Eco(Code As String) As String
        Dim R As JObject = Client.EconomicCode(Code)
        If R("error") IsNot Nothing Then Return "خطا: " & CStr(R("error"))
        If Not CBool(R("found")) Then Return String.Format("کد {0} در سامانه مودیان یافت نشد", Code)
        Return String.Format("کد {0}: {1}{2}{3} صورتحساب پذیرفته شده", Code,
                             If(CBool(R("registered")), CStr(R("name")) & " (مودی ثبت شده)", "مودی ثبت نشده"), vbNewLine, CInt(R("invoices")))
    End Function

    ''' <summary>
    ''' Sends an invoice with its lines; an invoice with a Reject_Serial is a return of that one.
    ''' Returns the tracking id and sets Send_Serial, or returns Nothing and sets Erorr.
    ''' </summary>
    Public Function Send_Faktor(TaxID As String, Code_Eghtesadi As String, Faktor As W_Faktor, Items As List(Of W_Faktor_Items), ByRef Send_Serial As String, ByRef Erorr As String) As String
        Try
            Dim Issued As Date = Shamsi(Faktor.Date_W_Faktor.Value)
            Dim Serial As Long = CLng(Num(Faktor.SN_Factor.Value))
            Dim Header As New JObject From {
                {"taxid", TaxIdentity.Make(TaxID, Issued, Serial)}, {"indatim", TaxIdentity.ToMilliseconds(Issued)},
                {"indati2m", TaxIdentity.ToMilliseconds(Shamsi(Faktor.Date_W_Create.Value))},
                {"inty", Num(Faktor.FaktorType.Value) + 1}, {"inno", Serial}, {"inp", Num(Faktor.Olgo.Value) + 1},
                {"ins", CInt(If(Txt(Faktor.Reject_Serial.Value) = "", TaxSubject.Original, TaxSubject.Return))}, {"irtaxid", Txt(Faktor.Reject_Serial.Value)},
                {"tins", Code_Eghtesadi}, {"tob", Num(Faktor.CustomerType.Value) + 1}, {"bid", Txt(Faktor.NationalCode.Value)},
                {"tinb", Txt(Faktor.EconomicalNumber.Value)}, {"bpc", Txt(Faktor.PostalCode.Value)}, {"bbc", Txt(Faktor.Shobe_CS.Value)},
                {"bpn", Txt(Faktor.Passport.Value)}, {"ft", Num(Faktor.ParvazType.Value) + 1}, {"scln", Txt(Faktor.GomrokParvane.Value)},
                {"scc", Txt(Faktor.GomrokCode.Value)}, {"cdcn", Txt(Faktor.GomrokKotazh.Value)}, {"cdcd", Txt(Faktor.GomrokDate.Value)},
                {"crn", Txt(Faktor.PeymanCode.Value)}, {"tonw", Num(Faktor.SUM_Vazn.Value)}, {"torv", Num(Faktor.SUM_torv.Value)},
                {"tocv", Num(Faktor.SUM_tocv.Value)}, {"setm", Num(Faktor.PaymentType.Value) + 1}, {"cap", Num(Faktor.SUM_Naghd.Value)},
                {"insp", Num(Faktor.SUM_Nesie.Value)}, {"tvop", Num(Faktor.SUM_Naghd_Tax.Value)}, {"tax17", Num(Faktor.Tax17.Value)},
                {"dpvb", If(Num(Faktor.Dpvb.Value) <> 0, 1, 0)}}
            Dim Body As New JArray
            For Each Item As W_Faktor_Items In Items
                Dim Am As Decimal = Num(Item.Num_Factor.Value), Fee As Decimal = Num(Item.Price.Value), Dis As Decimal = Num(Item.Price_Dis.Value)
                Body.Add(New JObject From {
                    {"sstid", Txt(Item.SN_Product.Value)}, {"sstt", Txt(Item.Name_Product.Value)}, {"am", Am},
                    {"mu", Txt(Item.SN_MeasurementUnits.Value)}, {"nw", Num(Item.Vazn.Value)}, {"fee", Fee},
                    {"cfee", Num(Item.Price_Arz.Value)}, {"cut", Txt(Item.Arz_type.Value)}, {"exr", Num(Item.Price_ArzTabdil.Value)},
                    {"ssrv", Num(Item.Price_ArzSSRV.Value)}, {"sscv", Num(Item.Price_ArzSSCV.Value)},
                    {"prdis", Am * Fee}, {"dis", Dis}, {"adis", Am * Fee - Dis}, {"vra", Num(Item.Tax_Rate.Value)}, {"vam", Num(Item.Tax_Price.Value)},
                    {"odt", Txt(Item.Tax_Type_Other1.Value)}, {"odr", Num(Item.Tax_Rate_Other1.Value)}, {"odam", Num(Item.Tax_Price_Other1.Value)},
                    {"olt", Txt(Item.Tax_Type_Other2.Value)}, {"olr", Num(Item.Tax_Rate_Other2.Value)}, {"olam", Num(Item.Tax_Price_Other2.Value)},
                    {"consfee", Num(Item.Price_Ojrat.Value)}, {"spro", Num(Item.Price_Sod.Value)}, {"bros", Num(Item.Price_Hagh.Value)},
                    {"tcpbs", Num(Item.Price_Ojrat_SUM.Value)}, {"cop", Num(Item.Price_Naghd.Value)}, {"vop", Num(Item.Price_Naghd_Tax.Value)},
                    {"bsrn", Txt(Item.PeymanCode.Value)}, {"tsstam", Num(Item.SUM_Price.Value)}})
            Next
            ' The header's totals are the sums of the lines sent.
            For Each Total As String() In {({"tprdis", "prdis"}), ({"tdis", "dis"}), ({"tadis", "adis"}), ({"tvam", "vam"}), ({"tbill", "tsstam"})}
                Header(Total(0)) = Body.Sum(Function(L) CDec(L(Total(1))))
            Next
            Header("todam") = Body.Sum(Function(L) CDec(L("odam")) + CDec(L("olam")))
            Return Send(New JObject From {{"header", Header}, {"body", Body}}, Send_Serial, Erorr)
        Catch ex As Exception
            Erorr = ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Cancels (ابطال) a sent invoice, whose Send_Serial is the one cancelled. Returns the tracking
    ''' id and sets Serial to the cancellation's serial, or shows why and returns Nothing.
    ''' </summary>
    Public Function Reject_Faktor(TaxID As String, Code_Eghtesadi As String, Faktor As W_Faktor, ByRef Serial As String) As String
        Dim Erorr As String = Nothing
        Dim Peygiry As String = Cancel(TaxID, Code_Eghtesadi, Num(Faktor.Olgo.Value), Num(Faktor.FaktorType.Value), CLng(Num(Faktor.SN_Factor.Value)), Now, Txt(Faktor.Send_Serial.Value), Serial, Erorr)
        If Peygiry = Nothing Then PM_MsgBox(Erorr, ERP.Tools.Public_Error.Msg_Type.Err)
        Return Peygiry
    End Function

    ''' <summary>Cancels an invoice by its tax serial, which may have been issued elsewhere.</summary>
    Public Function Revoke_Faktor(TaxID As String, Code_Eghtesadi As String, Olgo As Integer, FaktorType As Integer, Code As Double, Date_W_Faktor As String, Serial_For_Revoke As String, ByRef Send_Serial As String, ByRef Send_Message As String) As String
        Try
            Return Cancel(TaxID, Code_Eghtesadi, Olgo, FaktorType, CLng(Code), Shamsi(Date_W_Faktor), Serial_For_Revoke, Send_Serial, Send_Message)
        Catch ex As Exception
            Send_Message = ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Leaves Result Nothing when the system accepted the packet, "NOT_FOUND" when it holds no such
    ''' tracking id, or the system's errors. Returns the system's reply.
    ''' </summary>
    Public Function InquiryByReferenceId(ReferenceId As String, ByRef Result As String) As String
        Dim R As JObject = Client.Inquiry(ReferenceId)
        If R("error") IsNot Nothing Then
            Result = CStr(R("error"))
        ElseIf CStr(R("status")) = TaxStatus.Success Then
            Result = Nothing
        ElseIf CStr(R("status")) = TaxStatus.NotFound Then
            Result = "NOT_FOUND"
        Else
            Result = String.Join(" - ", R("errors").Values(Of String)())
        End If
        Return R.ToString()
    End Function

    Private Function Cancel(TaxID As String, Code_Eghtesadi As String, Olgo As Integer, FaktorType As Integer, Serial As Long, Issued As Date, Serial_Cancelled As String, ByRef Send_Serial As String, ByRef Erorr As String) As String
        Dim Header As New JObject From {
            {"taxid", TaxIdentity.Make(TaxID, Issued, Serial)}, {"indatim", TaxIdentity.ToMilliseconds(Issued)}, {"inty", FaktorType + 1},
            {"inno", Serial}, {"inp", Olgo + 1}, {"ins", CInt(TaxSubject.Cancel)}, {"irtaxid", Serial_Cancelled}, {"tins", Code_Eghtesadi}}
        Return Send(New JObject From {{"header", Header}, {"body", New JArray}}, Send_Serial, Erorr)
    End Function

    Private Function Send(Packet As JObject, ByRef Send_Serial As String, ByRef Erorr As String) As String
        Dim R As JObject = Client.SendInvoice(Packet)
        If R("error") IsNot Nothing Then
            Erorr = CStr(R("error"))
            Return Nothing
        End If
        Send_Serial = CStr(Packet("header")("taxid"))
        Return CStr(R("referenceId"))
    End Function

    ''' <summary>A Persian date "yyyy/MM/dd[ HH:mm[:ss]]" as a Date.</summary>
    Private Shared Function Shamsi(Value As Object) As Date
        Dim P As Integer() = Txt(Value).Split({"/"c, " "c, ":"c, "-"c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(S) CInt(S)).ToArray()
        If P.Length < 3 Then Throw New ArgumentException("تاریخ صورتحساب وارد نشده است")
        Return New Globalization.PersianCalendar().ToDateTime(P(0), P(1), P(2), If(P.Length > 3, P(3), 0), If(P.Length > 4, P(4), 0), If(P.Length > 5, P(5), 0), 0)
    End Function

    Private Shared Function Txt(Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        Return Value.ToString().Trim()
    End Function

    Private Shared Function Num(Value As Object) As Decimal
        If Txt(Value) = "" Then Return 0
        If TypeOf Value Is Boolean Then Return If(CBool(Value), 1, 0)
        Return CDec(Value)
    End Function
End Class
