' Posts a received payment through the QBFC16 request/response API and manages the QB session
' around such calls: opening a session with retries, closing the session and connection, and
' reading company details from a query response. PaymentAddSub builds one ReceivePaymentAdd
' request per attempt and sends it through the shared QBSessionManager. It records a single status
' entry for the caller, and it retries a failed invoice payment once without naming a target
' transaction. BeginTheSession and QBClose set or clear the shared SessionStarted and
' ConnectionOpened flags only after the matching session-manager call returns without an
' exception. ParseCompanyQueryRs walks a response set and passes each successful response of type
' 1077 to ParseCompanyRet, which reads it as a company record and copies fields into module-level
' company variables, skipping absent fields.
Imports System.Threading

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "Globals"

    Private Const CA As String = "CA"

#End Region
    ''' <summary>
    ''' Although both are Optional, pMyRALRIRENPayment and pMyPaymentStatusLO must be set, because
    ''' both are dereferenced. Exactly one status entry is added to the list per call, on success or
    ''' failure. StatusSeverity and pOutReason come back to the caller, but StatusCode and
    ''' StatusMessage are ByVal, so their updates stay local.
    ''' </summary>
    Public Function PaymentAddSub(Optional ByRef pMyRALRIRENPayment As RALRIREN.PaymentChangesFromSP = Nothing, Optional ByRef pMyPaymentStatusLO As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, Optional StatusMessage As String = "", Optional ByRef StatusSeverity As String = "", Optional ByVal pClear As Boolean = True, Optional ByVal pIsManuallyClosed As String = "", Optional StatusCode As Integer = 0, Optional ByRef pOutReason As String = "") As Boolean
        ' pReturn is set False just before the status check throws, but the retry branch sets it
        ' back to True, so a failed first invoice attempt does not fix the result as False.
        Dim pReturn As Boolean = True
        Dim myRequestMsgSet As Interop.QBFC16.IMsgSetRequest = Nothing
        Dim myResponseMsgSet As Interop.QBFC16.IMsgSetResponse = Nothing
        Dim myPayment As Interop.QBFC16.IReceivePaymentAdd = Nothing
        Dim myResponseList As Interop.QBFC16.IResponseList = Nothing
        Dim pMyPaymentStatus As RALRIREN.UpdateStatusFromQB = Nothing
        Dim strDebugMessage As String = ""

        WhereAt = "PaymentAddSub"
        ' The status is seeded with the incoming TxnID and PFSP_ID, so even a failed call adds an
        ' entry that points back to the source record; on success QBID is replaced with the TxnID
        ' that QB returns.
        pMyPaymentStatus = New RALRIREN.UpdateStatusFromQB
        pMyPaymentStatus.QBID = pMyRALRIRENPayment.TxnID
        pMyPaymentStatus.IDofRecordBeingUpdated = pMyRALRIRENPayment.PFSP_ID

        strDebugMessage = "Payment Add Sub Entered "
        fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
        strDebugMessage = ""
        ' QBOpen runs once, before the retry loop, not once per attempt.
        QBOpen("", "", True, False, False, True, False, "")
        ' needToRetryIfInvoice marks the second attempt, and strInitialReason keeps the first
        ' attempt's failure text. For example, a first invoice attempt that returns a bad status
        ' sets the flag, and the loop repeats with auto-apply off; if that attempt succeeds, the
        ' status message includes the saved reason.
        Dim needToRetryIfInvoice As Boolean = False
        Dim strInitialReason As String = ""
        ' The loop runs at most twice: every path ends in Exit While except the Continue While in
        ' the catch, and that branch can fire only once because it sets needToRetryIfInvoice
        ' first.
        While True
            Dim PaymentForWhat As String
            ' A Memo containing "order" in any letter case, such as "Sales ORDER 12", makes this
            ' an order payment; any other memo counts as an invoice payment. The value depends
            ' only on Memo, so both passes agree.
            If MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.Memo).ToLower.Contains("order") Then
                PaymentForWhat = "Order"
            Else
                PaymentForWhat = "Invoice"
            End If
            Try

                ' The request set is created once and reused by the retry; ClearRequests below
                ' drops the first attempt's request, so each DoRequests sends exactly one
                ' ReceivePaymentAdd.
                If myRequestMsgSet Is Nothing Then
                    myRequestMsgSet = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)
                End If

                If intLogVerbosity >= eLogVerbosity.Debug Then
                    strDebugMessage = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                End If

                myRequestMsgSet.ClearRequests()
                myRequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue
                myPayment = myRequestMsgSet.AppendReceivePaymentAddRq()

                ' Customer ListID and TotalAmount are always set; date, memo and reference number
                ' are set only when present and non-blank, so blank values stay unset on the
                ' request instead of being sent as empty text.
                QBSetVal(myPayment.CustomerRef.ListID, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.CustomerListID), False, False, False, True)

                If pMyRALRIRENPayment.TxnDate.HasValue AndAlso MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.TxnDate).Trim <> "" Then
                    QBSetVal(myPayment.TxnDate, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.TxnDate), False, False, False, True)
                End If
                If pMyRALRIRENPayment.Memo IsNot Nothing AndAlso MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.Memo).Trim <> "" Then
                    QBSetVal(myPayment.Memo, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.Memo), False, False, False, True)
                End If
                If pMyRALRIRENPayment.RefNumber IsNot Nothing AndAlso MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.RefNumber).Trim <> "" Then
                    QBSetVal(myPayment.RefNumber, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.RefNumber), False, False, False, True)
                End If
                ' On the first invoice attempt the same TotalAmount is also the amount applied to
                ' ApplyToTxnID, so the whole payment goes to that one transaction.
                QBSetVal(myPayment.TotalAmount, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.TotalAmount), False, False, False, True)

                Dim myPaymentRet As Interop.QBFC16.IReceivePaymentRet
                ' Only the first invoice attempt applies the payment to ApplyToTxnID; order
                ' payments and the invoice retry set IsAutoApply False and leave the applied-to
                ' list empty.
                If PaymentForWhat = "Invoice" And needToRetryIfInvoice = False Then
                    With myPayment.ORApplyPayment.AppliedToTxnAddList.Append()
                        .TxnID.SetValue(MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.ApplyToTxnID))
                        QBSetVal(.PaymentAmount, MelvotorITSync.GetRALRIRENValue(pMyRALRIRENPayment.TotalAmount), False, False, False, True)
                    End With
                Else
                    myPayment.ORApplyPayment.IsAutoApply.SetValue(False)
                End If

                ' The response list has one entry per appended request, and only one was appended,
                ' so index 0 is this payment's response.
                myResponseMsgSet = QBSessionManager.DoRequests(myRequestMsgSet)

                myResponseList = myResponseMsgSet.ResponseList
                ' Response is a shared field, not a local, so it still holds this response after
                ' the function returns.
                Response = myResponseList.GetAt(0)

                StatusCode = Response.StatusCode
                StatusMessage = Response.StatusMessage
                StatusSeverity = Response.StatusSeverity

                ' Status 0 and status 530 both continue to read the returned payment; any other
                ' code throws, so the catch decides between a retry and a final failure.
                If StatusCode <> 0 AndAlso StatusCode <> 530 Then
                    Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage & ", Status Severity = " & Response.StatusSeverity
                    pOutReason = Msg
                    pMyPaymentStatus.StatusFromQB = "Error"
                    ' StatusFromQB and MessageFromQB are set before the throw; on the first
                    ' invoice attempt they carry over into the retry, and that is how the success
                    ' path below learns an earlier attempt failed.
                    pMyPaymentStatus.MessageFromQB = "Error when saving Payment: " & pOutReason & " Melvotor-IT Payment number: " & pMyRALRIRENPayment.RefNumber
                    pReturn = False
                    Throw New System.Exception("Error when saving Payment: " & pOutReason & " Melvotor-IT Payment number: " & pMyRALRIRENPayment.RefNumber)
                End If

                myPaymentRet = Response.Detail
                ' StatusFromQB is "Error" here only when the first invoice attempt failed its
                ' status check and the retry then succeeded. If the first attempt threw for
                ' another reason, such as inside QBSetVal, the status was never set to "Error",
                ' and this note is skipped.
                If pMyPaymentStatus.StatusFromQB = "Error" Then
                    pMyPaymentStatus.MessageFromQB = "Payment saved, but we did receive an error.  Make sure payment was applied correctly. Initial error when saving Payment: " & strInitialReason & " Melvotor-IT Payment number: " & pMyRALRIRENPayment.RefNumber
                End If
                ' QBID switches from the incoming TxnID to the TxnID assigned to the newly saved
                ' payment.
                pMyPaymentStatus.QBID = QBGetStringVal(myPaymentRet.TxnID, 0)
                pMyPaymentStatus.StatusFromQB = "Success"

            Catch ex As Exception
                ' Any exception on the first invoice attempt leads to a retry, not only a bad
                ' status code. pOutReason is moved into strInitialReason and cleared, so a
                ' successful retry returns an empty reason.
                If PaymentForWhat = "Invoice" And needToRetryIfInvoice = False Then
                    needToRetryIfInvoice = True
                    pReturn = True
                    strInitialReason = pOutReason
                    pOutReason = ""
                    Continue While
                End If
                ' Reached for a failed order payment or a failed invoice retry; inside a Catch,
                ' Err reflects the caught exception, so Ern and Erd describe it.
                pReturn = False
                Ern = Err.Number
                Erd = Err.Description
                Msg = "Payment Add sub Err=" & Ern & " " & Erd

                ' Both XML sets are logged for diagnosis. The response can be Nothing if the
                ' failure happened before DoRequests returned; on a retry it can still hold the
                ' first attempt's response.
                If myRequestMsgSet IsNot Nothing Then
                    strDebugMessage = myRequestMsgSet.ToXMLString()
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Else
                    strDebugMessage = "myRequestMsgSet is nothing "
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                End If

                If myResponseMsgSet IsNot Nothing Then
                    strDebugMessage = myResponseMsgSet.ToXMLString()
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Else
                    strDebugMessage = "myResponseMsgSet is nothing"
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                End If

                ' ex.Message replaces whatever the status check wrote; when the failure came from
                ' that check, the exception carries the same text.
                pMyPaymentStatus.StatusFromQB = "Error"
                pMyPaymentStatus.MessageFromQB = ex.Message
                ' The nested Try absorbs the error from a missing InnerException. If there is only
                ' one level, the first append is kept and the second throws and is ignored.
                Try
                    pMyPaymentStatus.MessageFromQB = pMyPaymentStatus.MessageFromQB & ". InnerException: " & ex.InnerException.ToString

                    pMyPaymentStatus.MessageFromQB = pMyPaymentStatus.MessageFromQB & ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString
                Catch ex2 As Exception
                    'no inner exception
                End Try
            End Try
            Exit While
        End While

        ' Both timestamps take the local time at the end of processing, on success and on failure
        ' alike.
        pMyPaymentStatus.QBCreatedDT = Now
        pMyPaymentStatus.QBModifiedDT = Now

        ' The Add comes after the loop, so a call that retried still adds just one status entry.
        pMyPaymentStatusLO.Add(pMyPaymentStatus)

        strDebugMessage = "Payment Add Sub Exit " & pReturn & " " & pOutReason
        fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)

        ' False after a failed order payment or a failed invoice retry; True on success, including
        ' success on the retry.
        Return pReturn
    End Function


    ''' <summary>
    ''' Only the exact lowercase value "force" makes the calls below run whatever the flags say; any
    ''' other value, including "", follows SessionStarted and ConnectionOpened.
    ''' </summary>
    Public Sub QBClose(Optional ByVal pForceClose As String = "")
        Dim intRetries As Short
        Dim strDebugMessage As String = "QB Close Entered. pForceClose = " & pForceClose
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)


        intRetries = 0
        ' Makes up to five EndSession attempts, waiting five seconds after each failure.
        ' SessionStarted is cleared only after EndSession returns, so after five failures it stays
        ' True.
        While intRetries < 5
            Try
                If SessionStarted Or pForceClose = "force" Then
                    strDebugMessage = "About to try this: QBSessionManager.EndSession()"
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                    QBSessionManager.EndSession()
                    SessionStarted = False
                End If
            Catch ex As Exception
                intRetries += 1
                strDebugMessage = "QBSessionManager.EndSession() - intRetries: " & intRetries.ToString & ". Error message: " & ex.Message
                fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Try
                    strDebugMessage = "QBSessionManager.EndSession() - error InnerException.Message: " & ex.InnerException.Message
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Catch ex2 As Exception

                End Try
                ' An RPC-unavailable message causes a RestartRALRIRENClient call before the wait
                ' and the next attempt.
                If ex.Message.Contains("RPC server is unavailable") Then
                    strDebugMessage = "Restarting RALRIRENClient from QBClose"
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                    MelvotorITSync.RestartRALRIRENClient()
                End If
                Thread.Sleep(5000)
                Continue While
            End Try
            Exit While
        End While

        intRetries = 0
        ' CloseConnection is retried up to five times with no delay and no restart. intRetries is
        ' increased after logging here, so the logged counts run 0 to 4, while the EndSession loop
        ' logs 1 to 5.
        While intRetries < 5
            Try
                If ConnectionOpened Or pForceClose = "force" Then

                    strDebugMessage = "About to try this: QBSessionManager.CloseConnection()"
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                    QBSessionManager.CloseConnection()
                    ConnectionOpened = False

                End If
            Catch ex As Exception
                strDebugMessage = "QBSessionManager.CloseConnection() - intRetries: " & intRetries.ToString & ". Error message: " & ex.Message
                fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Try
                    strDebugMessage = "QBSessionManager.CloseConnection() - error InnerException.Message: " & ex.InnerException.Message
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Catch ex2 As Exception

                End Try
                intRetries += 1
                Continue While
            End Try
            Exit While
        End While

        Try
            ' Drops the shared RequestMsgSet reference along with the session and connection.
            RequestMsgSet = Nothing
        Catch ex As Exception
            strDebugMessage = "RequestMsgSet = Nothing - error message: " & ex.Message
            fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
            Try
                strDebugMessage = "RequestMsgSet = Nothing - error InnerException.Message: " & ex.InnerException.Message
                fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
            Catch ex2 As Exception

            End Try
        End Try

        ' QBOpened is cleared even when either loop ran out of retries, so it reads as closed even
        ' if EndSession or CloseConnection kept failing.
        QBOpened = False

    End Sub

    ''' <summary>
    ''' Makes up to three BeginSession attempts, five seconds apart, and does not raise if all of
    ''' them fail, so callers learn the outcome only from SessionStarted. A failure at index 0 is
    ''' logged and waited out. A failure at index 1 also calls EndSession. A failure at index 2 may
    ''' also restart the client.
    ''' </summary>
    Public Sub BeginTheSession(ByVal pCompFile As String, ByVal pOpenMode As Interop.QBFC16.ENOpenMode)
        Dim intRetries As Short
        Dim strDebugMessage As String

        intRetries = 0
        While intRetries < 3
            Try
                QBSessionManager.BeginSession(pCompFile, pOpenMode)
                SessionStarted = True
            Catch ex As Exception
                ' These tests read the error number and message of this exception. The restart
                ' follows the third and final failure, so this call makes no attempt after it.
                If intRetries = 2 Then
                    Dim strErrText As String = Err.Number.ToString & " " & ex.Message
                    ' Either number found in the combined number-and-message text triggers the
                    ' restart; Contains matches the digits wherever they appear in that text.
                    If strErrText.Contains("2147220463") Then
                        strDebugMessage = "BeginTheSession - retries = 2,going to Restart RALRIREN.  Error: " & strErrText
                        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
                        MelvotorITSync.RestartRALRIRENClient()
                    End If
                    If strErrText.Contains("2147220472") Then
                        strDebugMessage = "BeginTheSession - retries = 2,going to Restart RALRIREN.  Error: " & strErrText
                        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
                        MelvotorITSync.RestartRALRIRENClient()
                    End If
                End If
                ' After the second failure, EndSession is called to end any partly begun session
                ' before the third try; if that call fails, the error is logged and ignored.
                If intRetries = 1 Then
                    Try
                        strDebugMessage = "BeginTheSession - retries = 1, trying to end the session"
                        fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                        QBSessionManager.EndSession()
                        SessionStarted = False
                    Catch ex2 As Exception
                        strDebugMessage = "BeginTheSession - retries = 1, trying to end the session but got an error - error: " & ex2.Message
                        fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                    End Try
                End If
                strDebugMessage = "QBSessionManager.BeginSession() - retries = " & intRetries.ToString & ", - error message: " & ex.Message
                fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Try
                    strDebugMessage = "QBSessionManager.BeginSession() - retries = " & intRetries.ToString & ", - error InnerException.Message: " & ex.InnerException.Message
                    fnDebug(strDebugMessage, 5, False, True, False, False, False, False, 3000000)
                Catch ex2 As Exception

                End Try
                intRetries += 1
                ' The wait also runs after the last failure, so a call that fails all three times
                ' spends fifteen seconds sleeping.
                Thread.Sleep(5000)
                Continue While
            End Try
            Exit While
        End While

    End Sub

    Public Sub ParseCompanyQueryRs(ByRef ResponseMsgSet As Interop.QBFC16.IMsgSetResponse, ByRef Country As String)
        Dim myResponseList As Interop.QBFC16.IResponseList = Nothing
        Dim ndx As Short
        Dim myResponse As Interop.QBFC16.IResponse
        Dim responseType As Short
        Dim strDebugMessage As String = "Parse Company QueryRs Entered "
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
        ' Errors anywhere below jump to EndSuberror, while the two Nothing checks return quietly
        ' without logging.
        On Error GoTo EndSuberror
        If ResponseMsgSet Is Nothing Then Exit Sub

        myResponseList = ResponseMsgSet.ResponseList
        If myResponseList Is Nothing Then Exit Sub

        ' ndx is Short; for an empty list the range is 0 To -1, and the body does not run.
        For ndx = 0 To myResponseList.Count - 1
            'get the responses
            myResponse = myResponseList.GetAt(ndx)
            ' Only responses with status 0, a non-Nothing Detail and type 1077 are parsed; the
            ' rest are skipped without logging. When several match, each is parsed in turn, and
            ' later ones overwrite the shared company fields.
            If myResponse.StatusCode = 0 Then
                If myResponse.Detail IsNot Nothing Then
                    responseType = myResponse.Type.GetValue

                    If responseType = 1077 Then
                        ' CompanyRet is a shared field, so the last parsed record stays available
                        ' after this sub returns.
                        CompanyRet = myResponse.Detail
                        ParseCompanyRet(CompanyRet, Country)
                    End If
                End If
            End If
        Next
        Exit Sub

EndSuberror:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Parse Company Query Sub Err=" & Ern & " " & Erd
        ' With MyTesting on, Stop breaks into the debugger and Resume runs the failing statement
        ' again; otherwise the error goes to DoErrorsNoReturn and the sub ends.
        If MyTesting Then
            Stop
            Resume
        End If
        strDebugMessage = "ERROR" & vbTab & vbTab & vbTab & vbTab & Msg
        ErrorLogHandling.DoErrorsNoReturn(Msg, strDebugMessage, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
    End Sub

    ''' <summary>
    ''' Each value is read only when its QBFC object is not Nothing, and WhereAt names the current
    ''' section so the error message shows where parsing stopped.
    ''' </summary>
    Private Sub ParseCompanyRet(ByRef pCompanyRet As Interop.QBFC16.ICompanyRet, ByRef Country As String)
        Dim strDebugMessage As String = "Parse Company Ret Entered "
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
        Dim CompanyLegalCountry As String, CompanyAddrForCustState As String, CompanyWebSiteValue As String,
        CompanyFirstMonthFiscalYear As Interop.QBFC16.ENFirstMonthFiscalYear,
        CompanyFirstMonthIncomeTaxYear As Interop.QBFC16.ENFirstMonthIncomeTaxYear, CompanyType As String, CompanyEIN As String, CompanyAddrForCust4 As String, CompanyAddrForCust2 As String
        Dim CompanyAddrForCust3 As String, CompanyAddrForCust1 As String, CompanyAddrForCustCity As String, CompanyEmailForCust As String, CompanyAddrForCustPostalCode As String, CompanyAddrForCustCountry As String
        Dim i As Short
        Dim DataExtRet As Interop.QBFC16.IDataExtRet, CompanyDataExtOwnerID As String
        Dim CompanyDataExtName As String, CompanyDataExtType As Interop.QBFC16.ENDataExtType, CompanyDataExtValue As String
        WhereAt = "PCR, Enter "
        On Error GoTo EndSuberror
        ' A Nothing record returns before any shared company field is touched, so earlier values
        ' stay in place.
        If pCompanyRet Is Nothing Then
            Exit Sub
        End If
        'save some of this stuff before the below code, so that if there is an error, we still have data.
        If pCompanyRet.CompanyName IsNot Nothing Then
            QBCompanyName = pCompanyRet.CompanyName.GetValue
        End If
        If pCompanyRet.IsSampleCompany IsNot Nothing Then
            IsSampleCompany = pCompanyRet.IsSampleCompany.GetValue
            strDebugMessage = "Sample Company File " & QBCompanyName
            fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
        End If
        WhereAt = "PCR, Before Cust ar"


        If pCompanyRet.LegalCompanyName IsNot Nothing Then
            CompanyLegalName = pCompanyRet.LegalCompanyName.GetValue
        End If
        WhereAt = "PCR, Addr "

        If pCompanyRet.Address IsNot Nothing Then
            If pCompanyRet.Address.Addr1 IsNot Nothing Then
                CompanyAddr1 = pCompanyRet.Address.Addr1.GetValue
            End If
            If pCompanyRet.Address.Addr2 IsNot Nothing Then
                CompanyAddr2 = pCompanyRet.Address.Addr2.GetValue
            End If
            If pCompanyRet.Address.Addr3 IsNot Nothing Then
                CompanyAddr3 = pCompanyRet.Address.Addr3.GetValue
            End If
            If pCompanyRet.Address.Addr4 IsNot Nothing Then
                CompanyAddr4 = pCompanyRet.Address.Addr4.GetValue
            End If
            If pCompanyRet.Address.City IsNot Nothing Then
                CompanyCity = pCompanyRet.Address.City.GetValue
            End If


            ' The order matters: Province is read first, then State. When State exists it
            ' overwrites Province; when State is Nothing, Resume Next skips its failed GetValue
            ' and Province stays; when both are Nothing, CompanyState stays "".
            On Error Resume Next            'If State and Province both return nothing.
            CompanyState = ""
            CompanyState = pCompanyRet.Address.Province.getValue
            CompanyState = pCompanyRet.Address.State.GetValue
            On Error GoTo EndSuberror

            If pCompanyRet.Address.PostalCode IsNot Nothing Then
                CompanyPostalCode = pCompanyRet.Address.PostalCode.GetValue
            End If
            If pCompanyRet.Address.Country IsNot Nothing Then
                CompanyCountry = pCompanyRet.Address.Country.GetValue
            End If
        End If
        WhereAt = "PCR, Legal Addr "

        If pCompanyRet.LegalAddress IsNot Nothing Then
            If pCompanyRet.LegalAddress.Addr1 IsNot Nothing Then
                CompanyLegalAddr1 = pCompanyRet.LegalAddress.Addr1.GetValue
            End If
            If pCompanyRet.LegalAddress.Addr2 IsNot Nothing Then
                CompanyLegalAddr2 = pCompanyRet.LegalAddress.Addr2.GetValue
            End If
            If pCompanyRet.LegalAddress.Addr3 IsNot Nothing Then
                CompanyLegalAddr3 = pCompanyRet.LegalAddress.Addr3.GetValue
            End If
            If pCompanyRet.LegalAddress.Addr4 IsNot Nothing Then
                CompanyLegalAddr4 = pCompanyRet.LegalAddress.Addr4.GetValue
            End If
            If pCompanyRet.LegalAddress.City IsNot Nothing Then
                CompanyLegalCity = pCompanyRet.LegalAddress.City.GetValue
            End If
            ' For the legal address, State is tried first and Province only if State left the
            ' value empty; CompanyLegalProvince is then copied from CompanyLegalState, so the two
            ' always match.
            CompanyLegalProvince = ""
            CompanyLegalState = ""
            On Error Resume Next            'If State and Province both return nothing.
            QBGetVal(pCompanyRet.LegalAddress.State, CompanyLegalState, False, False, False, False)
            If CompanyLegalState = "" Then
                'give it one more try
                QBGetVal(pCompanyRet.LegalAddress.Province, CompanyLegalState, False, False, False, False)
            End If
            On Error GoTo EndSuberror
            CompanyLegalProvince = CompanyLegalState
            If pCompanyRet.LegalAddress.PostalCode IsNot Nothing Then
                CompanyLegalPostalCode = pCompanyRet.LegalAddress.PostalCode.GetValue
            End If
            If pCompanyRet.LegalAddress.Country IsNot Nothing Then
                CompanyLegalCountry = pCompanyRet.LegalAddress.Country.GetValue
            End If
        End If
        WhereAt = "PCR, Addr For Cust "

        If pCompanyRet.CompanyAddressForCustomer IsNot Nothing Then
            If pCompanyRet.CompanyAddressForCustomer.Addr1 IsNot Nothing Then
                CompanyAddrForCust1 = pCompanyRet.CompanyAddressForCustomer.Addr1.GetValue
            End If
            If pCompanyRet.CompanyAddressForCustomer.Addr2 IsNot Nothing Then
                CompanyAddrForCust2 = pCompanyRet.CompanyAddressForCustomer.Addr2.GetValue
            End If
            If pCompanyRet.CompanyAddressForCustomer.Addr3 IsNot Nothing Then
                CompanyAddrForCust3 = pCompanyRet.CompanyAddressForCustomer.Addr3.GetValue
            End If
            If pCompanyRet.CompanyAddressForCustomer.Addr4 IsNot Nothing Then
                CompanyAddrForCust4 = pCompanyRet.CompanyAddressForCustomer.Addr4.GetValue
            End If
            If pCompanyRet.CompanyAddressForCustomer.City IsNot Nothing Then
                CompanyAddrForCustCity = pCompanyRet.CompanyAddressForCustomer.City.GetValue
            End If
            ' The customer-facing state is read only when DoingQBOE is False, with the same
            ' State-then-Province order as the legal address.
            If DoingQBOE = False Then
                CompanyAddrForCustState = ""
                On Error Resume Next            'If State and Province both return nothing.
                QBGetVal(pCompanyRet.CompanyAddressForCustomer.State, CompanyAddrForCustState, False, False, False, False)
                If CompanyAddrForCustState = "" Then
                    'give it one more try
                    QBGetVal(pCompanyRet.CompanyAddressForCustomer.Province, CompanyAddrForCustState, False, False, False, False)
                End If
                On Error GoTo EndSuberror
            End If
            If pCompanyRet.CompanyAddressForCustomer.PostalCode IsNot Nothing Then
                CompanyAddrForCustPostalCode = pCompanyRet.CompanyAddressForCustomer.PostalCode.GetValue
            End If
            If pCompanyRet.CompanyAddressForCustomer.Country IsNot Nothing Then
                CompanyAddrForCustCountry = pCompanyRet.CompanyAddressForCustomer.Country.GetValue
            End If
        End If
        WhereAt = "PCR, Phone "
        If pCompanyRet.Phone IsNot Nothing Then
            CompanyPhone = pCompanyRet.Phone.GetValue
        End If
        If pCompanyRet.Fax IsNot Nothing Then
            CompanyFax = pCompanyRet.Fax.GetValue
        End If
        If pCompanyRet.Email IsNot Nothing Then
            CompanyEmail = pCompanyRet.Email.GetValue
        End If
        If pCompanyRet.CompanyEmailForCustomer IsNot Nothing Then
            CompanyEmailForCust = ""
            CompanyEmailForCust = pCompanyRet.CompanyEmailForCustomer.GetValue
        End If
        If pCompanyRet.CompanyWebSite IsNot Nothing Then
            CompanyWebSiteValue = ""
            CompanyWebSiteValue = pCompanyRet.CompanyWebSite.GetValue
        End If
        If pCompanyRet.FirstMonthFiscalYear IsNot Nothing Then
            CompanyFirstMonthFiscalYear = pCompanyRet.FirstMonthFiscalYear.GetValue
        End If
        If pCompanyRet.FirstMonthIncomeTaxYear IsNot Nothing Then
            CompanyFirstMonthIncomeTaxYear = pCompanyRet.FirstMonthIncomeTaxYear.GetValue
        End If

        If pCompanyRet.CompanyType IsNot Nothing Then
            CompanyType = pCompanyRet.CompanyType.GetValue
        End If

        ' EIN is read only when QBCountry equals US.
        If QBCountry = US Then
            If pCompanyRet.EIN IsNot Nothing Then
                CompanyEIN = pCompanyRet.EIN.GetValue
            End If
        End If
        WhereAt = "PCR, Data Ext "

        If pCompanyRet.DataExtRetList IsNot Nothing Then
            ' OwnerID is optional and checked first, but DataExtName, DataExtType and DataExtValue
            ' are read directly, so a missing one raises an error that is handled at EndSuberror.
            For i = 0 To pCompanyRet.DataExtRetList.Count - 1
                DataExtRet = pCompanyRet.DataExtRetList.GetAt(i)
                If DataExtRet.OwnerID IsNot Nothing Then
                    CompanyDataExtOwnerID = DataExtRet.OwnerID.GetValue
                End If
                CompanyDataExtName = DataExtRet.DataExtName.GetValue
                CompanyDataExtType = DataExtRet.DataExtType.GetValue
                CompanyDataExtValue = DataExtRet.DataExtValue.GetValue
            Next
        End If
        strDebugMessage = "Parse Company Ret Exit"
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
        Exit Sub

EndSuberror:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Parse Company Ret Err=" & Ern & " " & Erd & " " & WhereAt
        If MyTesting Then
            ' An error equal to qbErrFldNotSupported or qbErrNotInVer resumes at the next
            ' statement, which skips only that field and continues the parse. In testing mode, any
            ' other error stops in the debugger, and Resume retries the same statement.
            If Ern = qbErrFldNotSupported OrElse Ern = qbErrNotInVer Then
                Resume Next
            End If
            Stop
            Resume
        End If
        If Ern = qbErrFldNotSupported OrElse Ern = qbErrNotInVer Then
            Resume Next
        End If
        ' Any other error is logged with WhereAt and ends the sub; fields read before it keep
        ' their new values, and the rest keep their old ones.
        strDebugMessage = "ERROR" & vbTab & vbTab & vbTab & vbTab & Msg
        ErrorLogHandling.DoErrorsNoReturn(Msg, strDebugMessage, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
    End Sub

End Module
End Namespace
