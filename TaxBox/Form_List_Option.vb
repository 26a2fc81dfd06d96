' Holds the entry points that take a record code and either open a filtered list, open an invoice
' or customer dialog, or run the return and cancellation flows for an invoice. The return and
' cancel flows both ask for confirmation, load the invoice through Public_Data.Data_Get, and go on
' only when Send_Status is 1 or 2. Cancelling also loads the invoice's store, sends a rejection
' through Z_TaxCollecting, saves the returned reference and serial, waits, queries that reference,
' and marks the invoice Ebtal when the query gives no result. Each Boolean result is True only
' when a dialog closes with Yes or the cancel flow runs to its end.
Imports ERP

Module Form_List_Option
    Public Sub Option_SH_Stock_Taking(ByVal Code_Data As Double)
        ' The code is appended to a filter fragment that Form_List receives, so a Code_Data of 15
        ' becomes " AND Code_SH_Taking = 15".
        My.Forms.MdiMainForm.Form_Load(New Form_List(Z_Models.MVC_Classes.Table_Type.SH_Stock_Taking, False, 0, " AND Code_SH_Taking = " & Code_Data, Code_Data, True))
    End Sub
    Public Function Option_W_Faktor_Return(ByVal Code_Data As Double) As Boolean
        If PM_MsgBox(String.Format("مایل به برگشت فاکتور {0} هستید؟این عملیات غیر قابل برگشت می باشد", Code_Data), Tools.Public_Error.Msg_Type.Question) = MsgBoxResult.Yes Then
            Dim Data_info As New Z_Models.W_Faktor
            If Not Public_Data.Data_Get(Data_info, Code_Data) Then
                Return False
            End If
            ' Only Send_Status values 1 and 2 reach the dialog; any other value shows a message
            ' and returns False.
            Select Case Data_info.Send_Status.Value
                Case 1, 2

                Case Else
                    PM_MsgBox("فاکتور قابل برگشت نمی باشد")
                    Return False
            End Select
            Using F As New Form_W_Faktor(Code_Data, True, True)
                ' Any dialog result other than Yes, or declining the confirmation, falls through
                ' to False.
                If F.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                    Return True
                End If
            End Using
        End If
        Return False
    End Function
    Public Function Option_W_Faktor_Ebtal(ByVal Code_Data As Double) As Boolean
        If PM_MsgBox(String.Format("مایل به ابطال فاکتور {0} هستید؟این عملیات غیر قابل برگشت می باشد", Code_Data), Tools.Public_Error.Msg_Type.Question) = MsgBoxResult.Yes Then
            Dim Data_info As New Z_Models.S_Store
            Dim Data_Faktor As New Z_Models.W_Faktor
            If Not Public_Data.Data_Get(Data_Faktor, Code_Data) Then
                Return False
            End If
            ' The store is looked up by the invoice's Code_Store, so the invoice must be read
            ' first; the store's key, server URL, tax ID and economic code all feed the rejection.
            If Not Public_Data.Data_Get(Data_info, Data_Faktor.Code_Store.Value) Then
                Return False
            End If
            If Data_info.PrivateKey.Value = Nothing Then
                PM_MsgBox("لطفا اطلاعات کلید رمزنگاری در تعریف شعبات را تعریف کنید")
                Return False
            End If
            ' The same 1-or-2 rule as for returns applies here, but only after the store and key
            ' checks have passed.
            Select Case Data_Faktor.Send_Status.Value
                Case 1, 2

                Case Else
                    PM_MsgBox("فاکتور قابل ابطال نمی باشد")
                    Return False
            End Select
            Dim Reject_Serial As String = Nothing
            Dim Taxcollect As Z_TaxCollecting = New Z_TaxCollecting(Data_info.PrivateKey.Value, Data_info.TaxServerURL.Value, Data_info.TaxID.Value)
            ' Reject_Faktor returns the tracking reference and also fills Reject_Serial;
            ' SQL_Reject stores both values.
            Dim Reject_Peygiry As String = Taxcollect.Reject_Faktor(Data_info.TaxID.Value, Data_info.Code_Eghtesadi.Value, Data_Faktor, Reject_Serial)
            Dim Inquiry_Result As String = Nothing
            ' With no reference, nothing is written or queried and the function still reports
            ' True.
            If Reject_Peygiry = Nothing Then
                Return True
            End If
            Dim Qry As String = Data_Faktor.SQL_Reject(Code_Data, Reject_Peygiry, Reject_Serial)
            Dim Code As Double = 0
            ' The reference and serial are saved before the query, so they stay recorded whichever
            ' branch below runs.
            Public_Data.Data_Data_PR(Qry, , Code)
            ' Blocks the calling thread for 3000 ms between saving the rejection and querying its
            ' reference.
            System.Threading.Thread.Sleep(3000)
            Dim Inquiry_Reply As String = Taxcollect.InquiryByReferenceId(Reject_Peygiry, Inquiry_Result)

            ' The status becomes Ebtal only when the inquiry leaves Inquiry_Result empty; otherwise
            ' the response is shown, and the function still returns True.
            If Inquiry_Result = Nothing Then
                Dim Qry1 As String = Data_Faktor.SQL_Update_Status(Code_Data, Z_Models.MVC_Classes.Status_Type.Ebtal)
                Code = 0
                Public_Data.Data_Data_PR(Qry1, , Code)
                PM_MsgBox("ابطال با موفقیت انجام شد", Tools.Public_Error.Msg_Type.Infrmation)
            Else
                MsgBox(Inquiry_Reply & vbNewLine & Inquiry_Result)


            End If

        Else
            Return False
        End If
        Return True
    End Function
    Public Function Option_V_Sarrsid_Faktor(ByVal Code_Data As Double, ByVal IS_Faktor As Boolean) As Boolean
        Using F As New Form_W_Faktor(Code_Data, IS_Faktor)
            If F.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                Return True
            End If
        End Using
        Return False
    End Function
    Public Function Option_V_Sarrsid_Sarfasl(ByVal Code_Data As Double, ByVal IS_Import As Boolean) As Boolean
        ' Follows the same pattern as Option_V_Sarrsid_Faktor, with Form_S_Customer opened for the
        ' code and the IS_Import flag.
        Using F As New Form_S_Customer(Code_Data, IS_Import)
            If F.ShowDialog() = Windows.Forms.DialogResult.Yes Then
                Return True
            End If
        End Using
        Return False
    End Function


End Module
