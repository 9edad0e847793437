' Builds one estimate query through the QBFC request API, sends it on the shared session, and
' passes any returned estimates to PopulateRALRIRENEstimateData, which fills the ByRef header,
' line, custom-field and linked-transaction lists. The request is filtered by entity list ID, else
' by entity name, else by modified-date range, else by the transaction date in
' MelvotorITSync.FromTxnDateTime. Unfiltered queries can be paged: the caller passes the returned
' pOutInIteratorID back in and calls again while pOutInIteratorRemaining stays above zero. The
' function relies on module-level state (QBOpened, QBSessionManager, RetB, Ern, Msg, Response),
' and all runtime errors funnel into one handler that logs and exits.
Imports EDILib.DB
Imports EDILib.Types
Imports EDILib.Common
Imports EDILib.Data


Imports Interop.QBFC16
Imports System.Reflection
Imports EDILib


Namespace ZaltaNex.Melvotor_ITSyncer

Partial Module QBDAccess


    ''' <summary>
    ''' Returns True when the status is 1 or when population succeeds. It stays False on cancel, on
    ''' a raised error, on population failure, or when a status of 0 or 530 comes back with no
    ''' detail list.
    ''' </summary>
    Public Function EstimateQuerySub(Optional ByRef pSalesTransactionHeaderFromQBLO As List(Of RALRIREN.SalesTransactionHeaderFromQB) = Nothing,
                                     Optional ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB) = Nothing,
                                     Optional ByRef pSalesTransactionLineFromQBLO As List(Of RALRIREN.SalesTransactionLineFromQB) = Nothing,
                                     Optional ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB) = Nothing,
                                     Optional ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB) = Nothing,
                                     Optional ByVal pName As String = "",
                                     Optional ByVal pActive As ENActiveStatus = ENActiveStatus.asAll,
                                     Optional ByVal pMatchCriterion As String = "",
                                     Optional ByVal pListID As String = "",
                                     Optional ByVal pFromTxnDate As String = "",
                                     Optional ByVal pFromModDate As String = "",
                                     Optional ByVal pFromModTime As String = "",
                                     Optional ByVal pToModDate As String = "",
                                     Optional ByVal pToModTime As String = "",
                                     Optional ByVal pUseIteration As Boolean = True,
                                     Optional ByVal pIterationMax As Integer = 500,
                                     Optional ByRef pItemNdx As Integer = 0,
                                     Optional ByVal pUseItemArray As Boolean = False,
                                     Optional ByVal pNewItemArray As Boolean = False,
                                     Optional ByRef pOutListID As String = "",
                                     Optional ByRef pOutEditSequence As String = "",
                                     Optional ByRef pOutInIteratorID As String = "",
                                     Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                     Optional ByVal pIterationChunkReturn As Boolean = True,
                                     Optional ByVal pGetLinked As Boolean = False,
                                     Optional ByRef pOutReason As String = "") As Boolean

        Dim ItemRet As IEstimateRet
        Dim s As String
        Dim RightNow As Date
        Dim ItemCount As Integer
        Dim RequestMsgSet As IMsgSetRequest
        Dim ResponseMsgSet As IMsgSetResponse

        WhereAt = "EstimateQuerySub"
        On Error GoTo ErrHandler

        fnDebug("Estimate Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)

        ' RetB is reset so that a cancel recorded later, by the stop check or during population,
        ' can be recognised on the way out.
        pOutEditSequence = ""
        pOutListID = ""
        RetB = 0
        pOutReason = ""

        ItemRet = Nothing
        Dim SalesTransactionIDList As New Collection
        Dim EstimateRetList As IEstimateRetList

        ' The session is opened on first use, so callers need not open it beforehand.
        If Not (QBOpened) Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        ' Paging applies only to unfiltered requests. For example, pUseIteration True with pName
        ' "" and pListID "" pages, but any name or list ID sends a single request.
        Dim bIterate As Boolean
        bIterate = False
        If pUseIteration Then
            If pName = "" Then
                If pListID = "" Then
                    bIterate = True
                End If
            End If
        End If

        Dim EstimateQueryRq As IEstimateQuery

        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)

        RequestMsgSet.ClearRequests()
        ' roeContinue keeps the SDK from stopping the message set on an error, so status is judged
        ' below from the response code.
        RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        EstimateQueryRq = RequestMsgSet.AppendEstimateQueryRq

        ' The filters are mutually exclusive and checked in order: a list ID wins over a name,
        ' which wins over dates. The list ID and name filter on the estimate's entity, not on the
        ' estimate itself.
        If Len(pListID) > 0 Then
            EstimateQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.ListIDList.Add(pListID)
        Else
            If Len(pName) > 0 Then
                ' The match criterion is set on the name list before the name is added, and only
                ' when one is given.
                If Len(pMatchCriterion) > 0 Then
                    EstimateQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.MatchCriterion.SetValue(pMatchCriterion)
                    EstimateQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                Else
                    EstimateQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                End If
            Else
                If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                    Dim bDateOnly As Boolean

                    If IsDate(pFromModDate) Then
                        RightNow = CDate(pFromModDate)
                        bDateOnly = False
                        ' A date string with neither "T" nor a space is sent as date-only. Once a
                        ' time is supplied, bDateOnly stays False even if the combined string
                        ' fails to parse, in which case the bare date is sent with a time
                        ' component.
                        If pFromModTime = "" Then

                            If Not (pFromModDate.Contains("T")) AndAlso Not (pFromModDate.Contains(" ")) Then
                                bDateOnly = True
                            End If
                        End If
                        If pFromModTime <> "" Then
                            s = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(s) Then
                                RightNow = CDate(s)
                                bDateOnly = False
                            End If
                        End If
                        EstimateQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(RightNow, bDateOnly)
                    End If

                    ' The upper bound follows the same date-only and time-joining rules as the
                    ' lower bound, so either end can be given alone.
                    If IsDate(pToModDate) Then
                        RightNow = CDate(pToModDate)
                        bDateOnly = False
                        If pToModTime = "" Then
                            If Not (pToModDate.Contains("T")) AndAlso Not (pToModDate.Contains(" ")) Then
                                bDateOnly = True
                            End If
                        End If
                        If pToModTime <> "" Then
                            s = Trim(pToModDate & " " & pToModTime)
                            If IsDate(s) Then
                                RightNow = CDate(s)
                                bDateOnly = False
                            End If
                        End If
                        EstimateQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(RightNow, bDateOnly)
                    End If
                Else
                    ' The transaction-date filter comes from MelvotorITSync.FromTxnDateTime. It
                    ' applies only when neither modified date parses.
                    If IsDate(MelvotorITSync.FromTxnDateTime) Then
                        RightNow = MelvotorITSync.FromTxnDateTime
                        EstimateQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(RightNow)
                    End If
                End If
            End If
        End If

        ' Ern is cleared so the handler can signal trouble. If setting the iterator raises
        ' qbErrNotInVer, the handler records Ern and resumes here, and the check below then drops
        ' back to a single non-paged request.
        If bIterate Then
            Ern = 0
            If pOutInIteratorID = "" Then
                EstimateQueryRq.iterator.SetValue(ENiterator.itStart)
            Else
                EstimateQueryRq.iterator.SetValue(ENiterator.itContinue)
                EstimateQueryRq.iteratorID.SetValue(pOutInIteratorID)
            End If
            If Ern = 0 Then
                ' MaxReturned caps each page, 500 by default.
                EstimateQueryRq.ORTxnQuery.TxnFilter.MaxReturned.SetValue(pIterationMax)
            Else
                bIterate = False
            End If
        End If
        ' A zero or negative remaining count is raised to 1 before the call. A value of 0
        ' therefore comes back only from status 1 or from the response's own remaining count.
        If pOutInIteratorRemaining <= 0 Then
            pOutInIteratorRemaining = 1
        End If

        Dim StatusMessage As String
        Dim StatusSeverity As String

        StatusMessage = ""
        StatusSeverity = ""

        ' Owner ID "0" asks for the custom fields (data extensions) with that owner, which feed
        ' the custom-field lists.
        EstimateQueryRq.OwnerIDList.Add("0")

        ' Line items are always requested because the line lists are filled from them.
        EstimateQueryRq.IncludeLineItems.SetValue(True)

        ' Linked transactions are fetched only when requested, which matches the flag handed to
        ' the populate call.
        EstimateQueryRq.IncludeLinkedTxns.SetValue(pGetLinked)

        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' The stop flag is checked after the round trip, so the response is discarded and the
        ' function returns False with RetB = eRetB.Canceled.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            RetB = eRetB.Canceled
            GoTo Complete_Estimate_Query_Sub_Exit
        End If

        ' The set holds a single request, so its response is the first entry.
        Response = ResponseMsgSet.ResponseList.GetAt(0)

        Dim StatusCode As Integer

        StatusCode = Response.StatusCode
        StatusMessage = Response.StatusMessage
        StatusSeverity = Response.StatusSeverity

        Msg = "EstimateQuery Status: " & "Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf

        EstimateRetList = Response.Detail

        ' Status 1 ends paging with success and no data processed. Codes above 1 other than 530
        ' are raised into the handler. Status 0 and 530 take the data path.
        If StatusCode = 1 Then
            EstimateQuerySub = True
            pOutInIteratorRemaining = 0
        ElseIf StatusCode > 1 And StatusCode <> 530 Then
            pOutReason = StatusCode & " " & StatusMessage
            Err.Raise(StatusCode, "EstimateQuerySub", pOutReason)
        Else
            If bIterate Then
                ' The iterator ID and remaining count are returned for the caller's next call, and
                ' only when paging.
                pOutInIteratorID = Response.iteratorID
                pOutInIteratorRemaining = Response.iteratorRemainingCount
            End If
            If Not (EstimateRetList Is Nothing) Then
                ' The literal "Estimate" and the two empty strings are passed through to the
                ' shared population routine, which appends to the caller's lists.
                If Not PopulateRALRIRENEstimateData("Estimate", EstimateRetList, pGetLinked, pSalesTransactionHeaderFromQBLO, pSalesTransactionHeaderCustomFieldFromQBLO, pSalesTransactionLineFromQBLO, pSalesTransactionLineCustomFieldFromQBLO, pSalesTransactionLinkedTransactionFromQBLO, pOutReason, "", "") Then

                    ' The failure reason is logged unless it is exactly a single space.
                    If pOutReason <> " " Then
                        s = "PopulateRALRIRENEstimateData failed " & pOutReason
                        fnDebug(s, 5, False, True, False, False, False, False, 3000000)
                    End If

                    EstimateQuerySub = False
                    ' A cancel recorded during population skips the "end sub" log line.
                    If RetB = eRetB.Canceled Then GoTo Complete_Estimate_Query_Sub_Exit

                Else
                    EstimateQuerySub = True
                End If
            Else

            End If
            fnDebug("Estimate Query Sub end sub", 5, False, True, False, False, False, False, 3000000)

        End If

Complete_Estimate_Query_Sub_Exit:
        ' Every normal, canceled and error path ends here, logging the result and reason.
        fnDebug("Estimate Query Sub exit " & EstimateQuerySub & " " & pOutReason & " count=" & ItemCount, 5, False, True, False, False, False, False, 3000000)

        Exit Function
ErrHandler:
        ' Reached by runtime errors, including the one raised for a failing status, and
        ' pOutReason is overwritten below.
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Estimate Query Sub Err=" & Ern & " " & Erd
        ' A version-unsupported error is skipped by resuming at the next statement. The iterator
        ' fallback above depends on this.
        If Ern = qbErrNotInVer Then Resume Next

        ' The request and response XML are logged when they exist, to show what was sent and
        ' received.
        If RequestMsgSet IsNot Nothing Then
            fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If ResponseMsgSet IsNot Nothing Then
            fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        ' For a raised status, the reason becomes "Estimate Query Sub Err=" followed by the code
        ' and message. The return value stays False because nothing set it True before the raise.
        pOutReason = Msg
        Msg = "Unable to complete Estimate Query " & NL & Msg
        ' Resuming at the exit label clears the error state before the final log and return.
        Resume Complete_Estimate_Query_Sub_Exit

    End Function
End Module
End Namespace
