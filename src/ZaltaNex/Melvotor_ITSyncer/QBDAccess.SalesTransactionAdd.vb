' Builds one QuickBooks Desktop add request, through QBFC, for a pending sales transaction of type
' Invoice, SalesReceipt, Estimate or CreditMemo, sends it, and then sends a second batch that
' attaches the header custom fields to the returned TxnID. Control runs in this order: open the
' session, set header fields, addresses and lines on a single request set, call DoRequests, read
' the first response, then build and check the custom field batch. Results go into a
' SalesTransactionUpdateStatusFromQB object that the Finally block appends to pmySTHStatusLO,
' together with the caller's header custom field, line and line custom field status lists.
' Module-level state is shared throughout: WhereAt, Response, Msg, Ern, Erd, QBSessionManager and
' the country and version values.
Imports ZaltaNex.RALRIREN
Imports Interop.QBFC16

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


    ''' <summary>
    ''' Returns True only if no error was recorded. The caller must supply pmySTHStatusLO, and also
    ''' pmySTHCFStatusLO when header custom fields exist, because both lists are appended to.
    ''' StatusCode, StatusMessage and StatusSeverity are overwritten from each QuickBooks response,
    ''' and pOutReason receives the text of the first failing response.
    ''' </summary>
    Function SalesTransactionAddSub(Optional ByRef pMyRALRIRENTransaction As SalesTransactionTableChangesFromSP = Nothing, Optional ByRef pmySTHCFStatusLO As List(Of UpdateStatusFromQB) = Nothing,
                                    Optional ByRef pmySTLStatusLO As List(Of UpdateStatusFromQB) = Nothing,
                                    Optional ByRef pmySTLCFStatusLO As List(Of UpdateStatusFromQB) = Nothing,
                                    Optional ByRef pmySTHStatusLO As List(Of SalesTransactionUpdateStatusFromQB) = Nothing,
                                    Optional StatusMessage As String = "",
                                    Optional ByRef StatusSeverity As String = "",
                                    Optional pClear As Boolean = True, Optional pIsManuallyClosed As String = "",
                                    Optional StatusCode As Integer = 0, Optional ByRef pOutReason As String = "") As Boolean
        ' Starts as True. Any failed response, custom field build error or caught exception sets
        ' it to False, and nothing sets it back to True.
        Dim myUpdateTransactioSuccess As Boolean = True

        Dim myRequestMsgSet As IMsgSetRequest = Nothing
        Dim myResponseMsgSet As IMsgSetResponse = Nothing
        Dim MyResponseDetail As Object = Nothing
        Dim myResponseList As IResponseList = Nothing
        Dim My_STHStatus As SalesTransactionUpdateStatusFromQB = Nothing
        Dim myCustomFieldStatus As UpdateStatusFromQB
        Dim myInvoiceNumber As String = ""
        WhereAt = "SalesTransactionAddSub"
        Dim myDebugInfo As String = ""
        Try
            Dim myStatusCode As String = ""
            Dim myStatusMessage As String = ""

            My_STHStatus = New SalesTransactionUpdateStatusFromQB()
            ' QBID starts as the incoming TxnID. A successful add replaces it with the new TxnID,
            ' and a failed add leaves it as it was.
            My_STHStatus.IDofRecordBeingUpdated = pMyRALRIRENTransaction.STHFSP_ID
            My_STHStatus.QBID = pMyRALRIRENTransaction.TxnID

            myDebugInfo = "Sales Transaction Add Sub Entered "
            fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
            myDebugInfo = ""

            QBOpen(myDebugInfo, "", True, False, False, True, False, "")
            If myRequestMsgSet Is Nothing Then
                myRequestMsgSet = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)
            End If
            If intLogVerbosity >= eLogVerbosity.Debug Then
                myDebugInfo = "QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin)
                fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
            End If

            ' OnError roeContinue lets QuickBooks keep processing the later requests in a set
            ' after one of them fails.
            myRequestMsgSet.ClearRequests()
            myRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            Dim myInvNumValue As String = GetRALRIRENValue(pMyRALRIRENTransaction.RefNumber)
            Dim myOtherString As String = GetRALRIRENValue(pMyRALRIRENTransaction.Other).ToUpper.Trim
            If myOtherString <> "" Then
                If myOtherString.Contains("QBASSIGN") Then
                    myInvNumValue = ""
                    pMyRALRIRENTransaction.Other = Strings.Replace(pMyRALRIRENTransaction.Other, "QBASSIGN", "", 1, -1, CompareMethod.Text)
                Else
                    myInvNumValue = myOtherString
                    pMyRALRIRENTransaction.Other = ""
                End If
            End If

            If pMyRALRIRENTransaction.TxnType = "Invoice" Then
                MyResponseDetail = myRequestMsgSet.AppendInvoiceAddRq()

                ' PONumber and Other are written only for invoices. By this point Other may have
                ' been emptied or stripped by the ref number logic above.
                If pMyRALRIRENTransaction.PONumber IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.PONumber).Trim <> "" Then
                    QBSetVal(MyResponseDetail.PONumber, GetRALRIRENValue(pMyRALRIRENTransaction.PONumber), False, False, False, True)
                End If

                If pMyRALRIRENTransaction.Other IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.Other).Trim <> "" Then
                    QBSetVal(MyResponseDetail.Other, GetRALRIRENValue(pMyRALRIRENTransaction.Other), False, False, False, True)
                End If
            ElseIf pMyRALRIRENTransaction.TxnType = "SalesReceipt" Then
                MyResponseDetail = myRequestMsgSet.AppendSalesReceiptAddRq()
            ElseIf pMyRALRIRENTransaction.TxnType = "Estimate" Then
                MyResponseDetail = myRequestMsgSet.AppendEstimateAddRq()
            ElseIf pMyRALRIRENTransaction.TxnType = "CreditMemo" Then
                MyResponseDetail = myRequestMsgSet.AppendCreditMemoAddRq()
            End If
            QBSetVal(MyResponseDetail.CustomerRef.ListID, GetRALRIRENValue(pMyRALRIRENTransaction.CustomerListID), False, False, False, True)
            QBSetVal(MyResponseDetail.RefNumber, GetRALRIRENValue(myInvNumValue), False, False, False, True)
            ' TxnDate and DueDate are nullable, so they are written only when they have a value
            ' and that value converts to non-blank text.
            If pMyRALRIRENTransaction.TxnDate.HasValue AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.TxnDate).Trim <> "" Then

                QBSetVal(MyResponseDetail.TxnDate, GetRALRIRENValue(pMyRALRIRENTransaction.TxnDate), False, False, False, True)
            End If
            If pMyRALRIRENTransaction.DueDate.HasValue AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.DueDate).Trim() <> "" Then
                QBSetVal(MyResponseDetail.DueDate, GetRALRIRENValue(pMyRALRIRENTransaction.DueDate), False, False, False, True)
                If pMyRALRIRENTransaction.TxnType <> "Estimate" Then
                    ' For every type except Estimate, ShipDate copies the DueDate already set on
                    ' the request rather than a separate source field.
                    QBSetVal(MyResponseDetail.ShipDate, MyResponseDetail.DueDate.GetValue, False, False, False, True)
                End If
            End If
            If pMyRALRIRENTransaction.FOB IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.FOB).Trim() <> "" Then
                QBSetVal(MyResponseDetail.FOB, GetRALRIRENValue(pMyRALRIRENTransaction.FOB), False, False, False, True)
            End If
            If pMyRALRIRENTransaction.Memo IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.Memo).Trim() <> "" Then
                QBSetVal(MyResponseDetail.Memo, GetRALRIRENValue(pMyRALRIRENTransaction.Memo), False, False, False, True)
            End If
            ' Terms are skipped for sales receipts.
            If pMyRALRIRENTransaction.TxnType <> "SalesReceipt" Then
                If pMyRALRIRENTransaction.TermsRefListID IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.TermsRefListID).Trim() <> "" Then
                    QBSetVal(MyResponseDetail.TermsRef.ListID, GetRALRIRENValue(pMyRALRIRENTransaction.TermsRefListID), False, False, False, True)
                End If
            End If
            ' IsPending is not set on estimates.
            If pMyRALRIRENTransaction.TxnType <> "Estimate" Then
                If pMyRALRIRENTransaction.IsPending.HasValue AndAlso GetRALRIRENValue(pMyRALRIRENTransaction.IsPending).Trim <> "" Then
                    QBSetVal(MyResponseDetail.IsPending, GetRALRIRENValue(pMyRALRIRENTransaction.IsPending), False, False, False, True)
                End If
            End If

            Dim myAddr() As String = Nothing
            Dim myAddr2() As String = Nothing
            ' PrepAddressArrays fills both arrays by reference, and DoSalesAddr then writes them
            ' onto the request.
            PrepAddressArrays(pMyRALRIRENTransaction, myAddr, myAddr2)


            DoSalesAddr(MyResponseDetail, myAddr, myAddr2)


            'Add lines...MyResponseDetail is one of the transaction types; and  pMyRALRIRENTransaction is the qty table prefilled in the import transaction load.
            SalesTransactionLineAddSub(MyResponseDetail, pMyRALRIRENTransaction, pmySTLStatusLO, pmySTLCFStatusLO, "")

            ' The location marker is set again after the line routine, so errors from here on are
            ' reported against this function.
            WhereAt = "SalesTransactionAddSub"
            ' The header, addresses and lines all go to QuickBooks in this single call.
            myResponseMsgSet = QBSessionManager.DoRequests(myRequestMsgSet)
            Dim myPrepResponseInvoice As Object = Nothing
            If pMyRALRIRENTransaction.TxnType = "Invoice" Then
                myPrepResponseInvoice = CType(myPrepResponseInvoice, IInvoiceRet)
            ElseIf pMyRALRIRENTransaction.TxnType = "SalesReceipt" Then
                myPrepResponseInvoice = CType(myPrepResponseInvoice, ISalesReceiptRet)
            ElseIf pMyRALRIRENTransaction.TxnType = "Estimate" Then
                myPrepResponseInvoice = CType(myPrepResponseInvoice, IEstimateRet)
            ElseIf pMyRALRIRENTransaction.TxnType = "CreditMemo" Then
                myPrepResponseInvoice = CType(myPrepResponseInvoice, ICreditMemoRet)
            End If

            myResponseList = myResponseMsgSet.ResponseList
            ' Only the first response is read, because this set holds a single add request. Status
            ' codes 0 and 530 are both accepted as success.
            Response = myResponseList.GetAt(0)
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity
            If Not (StatusCode = 0 OrElse StatusCode = 530) Then
                Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage &
                    ", Status Severity = " & Response.StatusSeverity
                pOutReason = Msg
                myUpdateTransactioSuccess = False
                ' Throwing hands control to the outer Catch. That block logs the request and
                ' response XML and marks the header status as Error.
                Throw New Exception("Error when saving Sales Transaction: " & pOutReason & " Melvotor-IT Transaction number: " & pMyRALRIRENTransaction.RefNumber)
            Else
                'quickbooks code is managing comparison of transaction number to super unique txnNumber

            End If

            ' Detail is read late-bound as the returned transaction object. Its TxnID becomes the
            ' status QBID and is the key the custom fields attach to.
            myPrepResponseInvoice = Response.Detail
            My_STHStatus.QBID = QBGetStringVal(myPrepResponseInvoice.TxnID, 0)
            My_STHStatus.StatusFromQB = "Success"

            ' Custom fields need a separate request set because they require the TxnID returned by
            ' the first request. When the list is empty or Nothing, this block is skipped.
            If pMyRALRIRENTransaction.HeaderCustomFields IsNot Nothing AndAlso pMyRALRIRENTransaction.HeaderCustomFields.Count > 0 Then
                Dim myHCFRequestSet As IMsgSetRequest
                myHCFRequestSet = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)

                If intLogVerbosity >= eLogVerbosity.Debug Then
                    myDebugInfo = "QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin)
                    fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
                End If

                Dim myHCFMessage As String = ""
                ' The Catch here covers only building a request. It clears the success flag but
                ' lets the loop go on to the next field. The Finally adds one status entry per
                ' field with QBID "NA" before the batch is sent, so the real outcome is recorded
                ' only on the parent header status.
                For Each myHeaderCustomField In pMyRALRIRENTransaction.HeaderCustomFields
                    Try
                        myHCFMessage = ""
                        myHCFRequestSet.Attributes.OnError = ENRqOnError.roeContinue
                        Dim myDataExtAddRq As IDataExtAdd
                        myDataExtAddRq = myHCFRequestSet.AppendDataExtAddRq()


                        myDataExtAddRq.DataExtName.SetValue(myHeaderCustomField.DataExtName)
                        myDataExtAddRq.DataExtValue.SetValue(myHeaderCustomField.DataExtValue)
                        myDataExtAddRq.OwnerID.SetValue(CStr(0))

                        ' The DataExtAdd is linked to the new transaction through its TxnID, and
                        ' its extension type is set to match TxnType.
                        myDataExtAddRq.ORListTxnWithMacro.TxnDataExtWithMacro.TxnID.SetValue(My_STHStatus.QBID)
                        If pMyRALRIRENTransaction.TxnType = "Invoice" Then
                            myDataExtAddRq.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(ENTxnDataExtType.tdetInvoice)
                        ElseIf pMyRALRIRENTransaction.TxnType = "SalesReceipt" Then
                            myDataExtAddRq.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(ENTxnDataExtType.tdetSalesReceipt)
                        ElseIf pMyRALRIRENTransaction.TxnType = "Estimate" Then
                            myDataExtAddRq.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(ENTxnDataExtType.tdetEstimate)
                        ElseIf pMyRALRIRENTransaction.TxnType = "CreditMemo" Then
                            myDataExtAddRq.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(ENTxnDataExtType.tdetCreditMemo)
                        End If
                        myHCFMessage = "Processed - check parent record for status"
                        myDataExtAddRq = Nothing
                    Catch ex As Exception
                        myUpdateTransactioSuccess = False

                        myDebugInfo = "Error adding custom field to sales Transaction " & ex.Message & " Melvotor-IT Transaction number: " & pMyRALRIRENTransaction.RefNumber & " Custom field name: " & myHeaderCustomField.DataExtName
                        fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)

                        myHCFMessage = "Error adding custom field to sales Transaction " & ex.Message & " Melvotor-IT Transaction number: " & pMyRALRIRENTransaction.RefNumber & " Custom field name: " & myHeaderCustomField.DataExtName
                    Finally
                        myCustomFieldStatus = New UpdateStatusFromQB
                        myCustomFieldStatus.IDofRecordBeingUpdated = myHeaderCustomField.STHCFFSP_ID
                        myCustomFieldStatus.QBID = "NA"
                        myCustomFieldStatus.StatusFromQB = myHCFMessage
                        myCustomFieldStatus.QBCreatedDT = Now
                        myCustomFieldStatus.QBModifiedDT = Now
                        pmySTHCFStatusLO.Add(myCustomFieldStatus)

                    End Try

                Next
                Dim myHCFResponseSet As IMsgSetResponse = Nothing
                ' If DoRequests throws, the request XML is logged and the error is rethrown into
                ' the outer Catch.
                Try
                    ' If sending the custom field batch throws, the response set is still Nothing
                    ' at that point, so its log branch always writes the placeholder text.
                    myHCFResponseSet = QBSessionManager.DoRequests(myHCFRequestSet)

                Catch ex As Exception
                    If myHCFRequestSet IsNot Nothing Then
                        myDebugInfo = myHCFRequestSet.ToXMLString()
                        fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
                    Else
                        myDebugInfo = "myExtReq is nothing "
                        fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)

                    End If
                    If myHCFResponseSet IsNot Nothing Then
                        myDebugInfo = myHCFResponseSet.ToXMLString()
                        fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
                    Else
                        myDebugInfo = "myExtResponse is nothing"
                        fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
                    End If
                    Throw
                End Try

                myResponseList = myHCFResponseSet.ResponseList
                ' Every response in the custom field batch is checked.
                For myHCFIndex As Integer = 0 To myResponseList.Count - 1
                    Response = myResponseList.GetAt(myHCFIndex)
                    StatusCode = Response.StatusCode
                    StatusMessage = Response.StatusMessage
                    StatusSeverity = Response.StatusSeverity

                    If Not (StatusCode = 0 OrElse StatusCode = 530) Then
                        Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage &
                            ", Status Severity = " & Response.StatusSeverity
                        pOutReason = Msg
                        myUpdateTransactioSuccess = False
                        Throw New Exception("Error when saving custom field: " & pOutReason & " for Melvotor-IT Transaction number: " & pMyRALRIRENTransaction.RefNumber)

                    End If
                Next

            End If

        Catch ex As Exception
            myUpdateTransactioSuccess = False
            ' Err.Number and Err.Description come from the VB Err object, which the runtime fills
            ' from the caught exception.
            Ern = Err.Number
            Erd = Err.Description
            Msg = "Sales Transaction Add sub Err=" & CStr(Ern) & " " & Erd
            If myRequestMsgSet IsNot Nothing Then
                myDebugInfo = myRequestMsgSet.ToXMLString()
                fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
            Else
                myDebugInfo = "myRequestMsgSet is nothing "
                fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)

            End If
            If myResponseMsgSet IsNot Nothing Then
                myDebugInfo = myResponseMsgSet.ToXMLString()
                fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
            Else
                myDebugInfo = "myResponseMsgSet is nothing"
                fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
            End If
            My_STHStatus.StatusFromQB = "Error"
            My_STHStatus.MessageFromQB = ex.Message
            Try
                ' When there is no InnerException, or no second-level one, the
                ' NullReferenceException is swallowed by the nested Catch. Whatever text was
                ' appended before the failure stays in place, so an exception with no inner
                ' exception keeps just ex.Message.
                My_STHStatus.MessageFromQB = My_STHStatus.MessageFromQB & ". InnerException: " & ex.InnerException.ToString()
                My_STHStatus.MessageFromQB = My_STHStatus.MessageFromQB & ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString()
            Catch exNested As Exception

            End Try

        Finally
            ' This runs after both success and failure. The caller's line and custom field lists
            ' are attached by reference, timestamped with Now, and the header status is appended
            ' for the caller to write back.
            My_STHStatus.UpdateStatusHeaderCustomFields = pmySTHCFStatusLO
            My_STHStatus.UpdateStatusLines = pmySTLStatusLO
            My_STHStatus.UpdateStatusLineCustomFields = pmySTLCFStatusLO

            My_STHStatus.QBCreatedDT = Now
            My_STHStatus.QBModifiedDT = Now
            pmySTHStatusLO.Add(My_STHStatus)

            myDebugInfo = "Sales Transaction Add Sub Exit " & CStr(myUpdateTransactioSuccess) & " " & pOutReason
            fnDebug(myDebugInfo, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return myUpdateTransactioSuccess
    End Function


End Module
End Namespace
