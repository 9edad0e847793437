' Runs one QuickBooks Desktop sales receipt query through QBFC16 and passes any returned receipts,
' with the caller's ByRef lists, to PopulateRALRIRENSalesReceiptData. The filter is chosen in
' priority order: a transaction ID, else a customer full name, else a modified-date range, else a
' start transaction date taken from MelvotorITSync.FromTxnDateTime. When neither ID nor name is
' given and iteration is on, results are paged with a QuickBooks iterator. The caller passes
' pOutInIteratorID back in to continue and stops when pOutInIteratorRemaining reaches 0. Every
' error goes to one handler that logs the request and response XML and sets pOutReason.
Option Strict Off
Option Explicit On
Imports Interop
Imports ZaltaNex.RALRIREN

Namespace ZaltaNex.Melvotor_ITSyncer
    Partial Module QBDAccess

        'Sales Receipt

        Function SalesReceiptQuerySub(
                             Optional ByRef pSalesTransactionHeaderFromQBLO As List(Of SalesTransactionHeaderFromQB) = Nothing,
                             Optional ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of SalesTransactionHeaderCustomFieldFromQB) = Nothing,
                             Optional ByRef pSalesTransactionLineFromQBLO As List(Of SalesTransactionLineFromQB) = Nothing,
                             Optional ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of SalesTransactionLineCustomFieldFromQB) = Nothing,
                             Optional ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of SalesTransactionLinkedTransactionFromQB) = Nothing,
                             Optional ByVal pName As String = "",
                             Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll,
                             Optional pMatchCriterion As String = "", 'Begins With, Contains, Ends With
                             Optional pListID As String = "",
                             Optional pFromTxnDate As String = "",
                             Optional pFromModDate As String = "",
                             Optional pFromModTime As String = "",
                             Optional pToModDate As String = "",
                             Optional pToModTime As String = "",
                             Optional ByVal pUseIteration As Boolean = True, 'Controls whether to use iteration or not
                             Optional pIterationMax As Integer = 500, 'Controls the size of the iterations returned. Values noted between 90 and 150 seem to be the best.
                             Optional ByRef pItemNdx As Integer = 0, 'zero based index
                             Optional pUseItemArray As Boolean = False, 'a different way to handle paging
                             Optional ByVal pNewItemArray As Boolean = False, 'a different way to handle paging
                             Optional ByRef pOutListID As String = "", 'The ListID of the object returned, only when one object is found by name query
                             Optional ByRef pOutEditSequence As String = "",
                             Optional ByRef pOutInIteratorID As String = "", 'null if not used (paging not in effect)
                             Optional ByRef pOutInIteratorRemaining As Integer = -99,
                             Optional ByVal pIterationChunkReturn As Boolean = True,
                             Optional ByRef pOutReason As String = ""
                                  ) As Boolean
            Dim ErrNum As Integer = 0
            WhereAt = "SalesReceiptQuerySub"
            ' Any runtime error, including the one raised below for a bad status code, jumps to
            ' Err_Hand.
            On Error GoTo Err_Hand

            fnDebug("SalesReceipt Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)
            Dim bIteratorInUse As Boolean
            Dim strDateTime As String
            ' Outputs are reset on entry so values from a previous call never carry over; clearing
            ' RetB means a Canceled value seen later came from this call.
            pOutEditSequence = ""
            pOutListID = ""
            RetB = 0
            pOutReason = ""
            Dim oSalesReceiptRet As QBFC16.ISalesReceiptRet
            oSalesReceiptRet = Nothing
            Dim oCollection As New Collection
            ' The QuickBooks session is opened only when it is not already open, so repeated
            ' paging calls reuse it.
            If QBOpened = False Then
                QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
            End If
            ' Paging only applies to broad queries: a call with pUseIteration True and pName
            ' "Smith" leaves bIteratorInUse False and asks for everything in one response.
            bIteratorInUse = False
            If pUseIteration = True Then
                If pName = "" Then
                    If pListID = "" Then
                        bIteratorInUse = True
                    End If
                End If
            End If
            Dim RequestMsgSet As QBFC16.IMsgSetRequest
            RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            If intLogVerbosity >= eLogVerbosity.Debug Then
                Dim strTempStr As String
                strTempStr = "QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin)
                fnDebug(strTempStr, 5, False, True, False, False, False, False, 3000000)
            End If

            RequestMsgSet.ClearRequests()
            ' roeContinue tells QuickBooks to keep processing the message set if a request errors,
            ' rather than stopping.
            RequestMsgSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue
            Dim SRQR As QBFC16.ISalesReceiptQuery
            SRQR = RequestMsgSet.AppendSalesReceiptQueryRq()
            ' A transaction ID overrides every other filter; name and date parameters are then
            ' ignored.
            If Len(pListID) > 0 Then
                SRQR.ORTxnQuery.TxnIDList.Add(pListID)
            Else
                If Len(pName) > 0 Then
                    ' When a match criterion is given it is set on the full-name list before the
                    ' name is added; otherwise the name is added on its own.
                    If Len(pMatchCriterion) > 0 Then
                        SRQR.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.MatchCriterion.SetValue(pMatchCriterion)
                        SRQR.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                    Else
                        SRQR.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                    End If
                Else
                    ' The modified-date path is used when at least one bound parses as a date;
                    ' either bound may be set alone.
                    If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                        Dim pTimeMark As Boolean
                        Dim FromDateTime, ToDateTime As Date
                        If IsDate(pFromModDate) = True Then
                            FromDateTime = CDate(pFromModDate)
                            ' The flag is True only for a date with no time part: empty
                            ' pFromModTime and no "T" or space in the date. It goes to SetValue as
                            ' the date-only marker.
                            pTimeMark = (pFromModTime = "") AndAlso Not (pFromModDate.Contains("T") = True) AndAlso Not (pFromModDate.Contains(" ") = True)
                            If (pFromModTime <> "") Then
                                ' If the combined text does not parse, the bare date is kept at
                                ' midnight. The flag is already False because a time was supplied,
                                ' so it is sent as a full date-time.
                                strDateTime = Trim(pFromModDate & " " & pFromModTime)
                                If (IsDate(strDateTime)) Then
                                    FromDateTime = CDate(strDateTime)
                                    pTimeMark = False
                                End If
                            End If
                            SRQR.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(FromDateTime, pTimeMark)
                        End If
                        If IsDate(pToModDate) = True Then
                            ToDateTime = CDate(pToModDate)
                            ' The upper bound follows the same date-only and combined-time rules
                            ' as the lower bound.
                            pTimeMark = (pToModTime = "") AndAlso Not (pToModDate.Contains("T") = True) AndAlso Not (pToModDate.Contains(" ") = True)
                            If (pToModTime <> "") Then
                                strDateTime = Trim(pToModDate & " " & pToModTime)
                                If (IsDate(strDateTime)) Then
                                    ToDateTime = CDate(strDateTime)
                                    pTimeMark = False
                                End If
                            End If
                            SRQR.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(ToDateTime, pTimeMark)
                        End If
                    Else
                        ' With no ID, no name and no usable modified date, the lower bound comes
                        ' from the shared setting. If that setting is not a date, the query has no
                        ' date filter at all.
                        If IsDate(MelvotorITSync.FromTxnDateTime) Then
                            SRQR.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(MelvotorITSync.FromTxnDateTime)
                        End If
                    End If
                End If
            End If
            ' Ern is reset so that an iterator call rejected with qbErrNotInVer, which the handler
            ' resumes past, shows here as a nonzero Ern. The query then runs unpaged.
            If bIteratorInUse = True Then
                Ern = 0
                ' An empty iterator ID starts a new iterator; a nonempty one continues the
                ' caller's earlier page sequence.
                If pOutInIteratorID = "" Then
                    SRQR.iterator.SetValue(QBFC16.ENiterator.itStart)
                Else
                    SRQR.iterator.SetValue(QBFC16.ENiterator.itContinue)
                    SRQR.iteratorID.SetValue(pOutInIteratorID)
                End If
                ' With the default of 500, each page carries at most 500 receipts.
                If Ern = 0 Then
                    'Set a limit on the number of records returned by a single iterator
                    SRQR.ORTxnQuery.TxnFilter.MaxReturned.SetValue(pIterationMax)
                Else
                    bIteratorInUse = False
                End If
            End If
            ' A value of 0 or below, including the default -99, becomes 1. It is replaced only by
            ' the response's remaining count when paging, or by 0 when nothing matched.
            If pOutInIteratorRemaining <= 0 Then
                pOutInIteratorRemaining = 1
            End If
            Dim StatusMessage As String = ""
            Dim StatusSeverity As String = ""
            ' Owner ID "0" asks QuickBooks to return the custom fields, which feed the
            ' custom-field lists.
            SRQR.OwnerIDList.Add("0")
            ' Line items are requested so the line and line custom-field lists can be filled.
            SRQR.IncludeLineItems.SetValue(True)
            Dim ResponseMsgSet As QBFC16.IMsgSetResponse
            ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
            ' The request has already run at this point. A stop discards its result, and the
            ' function returns False with RetB = eRetB.Canceled.
            If MelvotorITSync.bStop = True Then
                bStopIgnore = False
                RetB = eRetB.Canceled
                GoTo Cleanup
            End If
            ' Only one request was appended, so its response is always at index 0.
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            Dim StatusCode As Integer
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity
            Msg = "SalesReceiptQuery Status: Code = " & CStr(StatusCode) & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
            Dim SalesReceiptRetList As QBFC16.ISalesReceiptRetList
            SalesReceiptRetList = Response.Detail
            ' Status 1 means the query found no match. That counts as success, and remaining is
            ' set to 0 so a paging loop ends.
            If StatusCode = 1 Then
                SalesReceiptQuerySub = True
                pOutInIteratorRemaining = 0
                GoTo Cleanup
            End If
            ' Status 0 and 530 fall through to processing. Any other positive code, for example
            ' 3120, raises into the error handler.
            If StatusCode > 1 And StatusCode <> 530 Then
                Err.Raise(StatusCode, "SalesReceiptQuerySub", StatusMessage)
            End If
            ' The iterator ID and count are stored only while paging; the caller must hand the ID
            ' back for the next page.
            If bIteratorInUse = True Then
                pOutInIteratorID = Response.iteratorID
                pOutInIteratorRemaining = Response.iteratorRemainingCount
            End If
            ' If the response carries no receipt list, nothing is populated and the function keeps
            ' its default result of False.
            If Not (SalesReceiptRetList Is Nothing) Then
                If Not PopulateRALRIRENSalesReceiptData("SalesReceipt",
                                                    SalesReceiptRetList,
                                                    pSalesTransactionHeaderFromQBLO,
                                                    pSalesTransactionHeaderCustomFieldFromQBLO,
                                                    pSalesTransactionLineFromQBLO,
                                                    pSalesTransactionLineCustomFieldFromQBLO,
                                                    pSalesTransactionLinkedTransactionFromQBLO,
                                                    pOutReason,
                                                    "",
                                                    "") Then
                    ' The failure is logged unless the reason is exactly one space.
                    If pOutReason <> " " Then
                        fnDebug("PopulateRALRIRENSalesReceiptData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                    End If
                    SalesReceiptQuerySub = False
                    ' Both branches reach Cleanup anyway; this jump only skips the "end sub" log
                    ' line.
                    If RetB = eRetB.Canceled Then
                        GoTo Cleanup
                    End If
                Else
                    SalesReceiptQuerySub = True
                End If
            End If
            fnDebug("SalesReceipt Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
' The single exit point: it logs the result and reason for every path, including stop, error and
' no match.
Cleanup:
            fnDebug("SalesReceipt Query Sub exit " & SalesReceiptQuerySub & " " & pOutReason & " count=" & ErrNum, 5, False, True, False, False, False, False, 3000000)
            Exit Function
Err_Hand:
            ' Ern, Erd and Msg are shared fields, so the error details stay readable by callers
            ' after return.
            Ern = Err.Number
            Erd = Err.Description
            Msg = "SalesReceipt Query Sub Err=" & Ern & " " & Erd
            ' Resume Next skips a property that the session's qbXML version does not support, so
            ' the query still runs without it.
            If Ern = qbErrNotInVer Then
                Resume Next
            End If
            ' ResponseMsgSet is Nothing when the error happened before DoRequests returned, so
            ' each XML dump is guarded.
            If Not (RequestMsgSet Is Nothing) Then
                fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If
            If Not (ResponseMsgSet Is Nothing) Then
                fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If
            ' pOutReason gets the raw error text before Msg is prefixed for display. The return
            ' value stays whatever was assigned before the error, False if nothing was.
            pOutReason = Msg
            Msg = "Unable to complete SalesReceipt Query " & NL & Msg
            Resume Cleanup
        End Function

    End Module
End Namespace
