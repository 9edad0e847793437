' Queries QuickBooks Desktop through the QBFC16 session manager for purchase orders and for
' payment terms, and passes the returned records to the PopulateRALRIREN routines that fill the
' caller's ByRef lists. Both functions use module state: they open the company file through QBOpen
' when QBOpened is false, and build one request set with the negotiated QBCountry, qbMaj and
' qbMin. Both leave the last reply in Response and a status or error text in Msg. The purchase
' order query can run as a chunked iterator, handing back the iterator ID and remaining count so
' the caller can call again with them. Errors go to a handler that skips any statement raising
' qbErrNotInVer; for other errors it logs the request and response XML and returns the error text
' in pOutReason.
Option Strict Off
Option Explicit On

Imports Interop

Namespace ZaltaNex.Melvotor_ITSyncer

    ''' <summary>
    ''' Quickbooks Desktop Access Module
    ''' </summary>
    Partial Friend Module QBDAccess

#Region "Global Variables"


#End Region

        ''' <summary>
        ''' Returns True on status 1 or when the returned orders were copied into the four lists,
        ''' and otherwise keeps the default False. Filter precedence is pListID, then the
        ''' modification date pair, then the global FromTxnDateTime transaction date. pName only
        ''' decides whether iteration is used. pOutListID and pOutEditSequence are cleared on entry.
        ''' </summary>
        Public Function PurchaseOrderQuerySub(Optional ByRef pPurchaseOrderHeaderFromQBLO As List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB) = Nothing,
                                              Optional ByRef pPurchaseOrderHeaderCustomFieldFromQBLO As List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB) = Nothing,
                                              Optional ByRef pPurchaseOrderLineFromQBLO As List(Of ZaltaNex.RALRIREN.PurchaseOrderLineFromQB) = Nothing,
                                              Optional ByRef pPurchaseOrderLineCustomFieldFromQBLO As List(Of ZaltaNex.RALRIREN.PurchaseOrderLineCustomFieldFromQB) = Nothing,
                                              Optional pName As String = "",
                                              Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll,
                                              Optional pMatchCriterion As String = "",
                                              Optional pListID As String = "",
                                              Optional pFromModDate As String = "",
                                              Optional pFromModTime As String = "",
                                              Optional pToModDate As String = "",
                                              Optional pToModTime As String = "",
                                              Optional pUseIteration As Boolean = True,
                                              Optional pIterationMax As Integer = 500,
                                              Optional ByRef pItemNdx As Integer = 0,
                                              Optional pUseItemArray As Boolean = False,
                                              Optional pNewItemArray As Boolean = False,
                                              Optional ByRef pOutListID As String = "",
                                              Optional ByRef pOutEditSequence As String = "",
                                              Optional ByRef pOutInIteratorID As String = "",
                                              Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                              Optional pIterationChunkReturn As Boolean = True,
                                              Optional pGetLinked As Boolean = False,
                                              Optional ByRef pOutReason As String = "") As Boolean
            Dim sDateTime As String
            Dim iCount As Integer = 0
            Common.WhereAt = "PurchaseOrderQuerySub"
            On Error GoTo L3
            Dim bUseIterator As Boolean
            Dim requestSet As QBFC16.IMsgSetRequest
            Dim responseSet As QBFC16.IMsgSetResponse
            Dim poQuery As QBFC16.IPurchaseOrderQuery
            Dim dtMod As Date
            Dim iStatusCode As Integer
            Dim sStatusMessage, sStatusSeverity As String
            Dim poRetList As QBFC16.IPurchaseOrderRetList
            Common.fnDebug("PurchaseOrder Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)
            pOutEditSequence = ""
            pOutListID = ""
            ' RetB is reset here, so a Canceled value seen later comes only from this call or from
            ' the populate routine.
            Common.RetB = 0
            pOutReason = ""
            ' The session must be open before DoRequests below can run.
            If Not QBOpened Then
                QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
            End If
            bUseIterator = False
            ' Iteration is used only for open-ended queries, because a name or ListID targets
            ' specific records.
            If pUseIteration AndAlso pName = "" AndAlso pListID = "" Then
                bUseIterator = True
            End If
            requestSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            requestSet.ClearRequests()
            ' roeContinue makes QuickBooks report a status for the request instead of halting the
            ' set on the first error.
            requestSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then
                Common.fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
            End If
            poQuery = requestSet.AppendPurchaseOrderQueryRq()
            ' A transaction ID wins over every date filter, and the ElseIf chain sets only one
            ' kind of filter per call.
            If Len(pListID) > 0 Then
                poQuery.ORTxnQuery.TxnIDList.Add(pListID)
            ElseIf IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                Dim bDateOnly As Boolean
                If IsDate(pFromModDate) Then
                    dtMod = CDate(pFromModDate)
                    ' The filter is date-only when no time was passed and the date text has no "T"
                    ' or space separator. So a bare date filters by whole day, while text that
                    ' carries its own time keeps that time.
                    bDateOnly = pFromModTime = "" AndAlso (Not pFromModDate.Contains("T") AndAlso Not pFromModDate.Contains(" "))
                    If pFromModTime <> "" Then
                        sDateTime = Trim(pFromModDate & " " & pFromModTime)
                        ' If the joined date and time text does not parse, dtMod keeps the date
                        ' parsed alone, and bDateOnly is already False because a time was
                        ' supplied.
                        If IsDate(sDateTime) Then
                            dtMod = CDate(sDateTime)
                            bDateOnly = False
                        End If
                    End If
                    poQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(dtMod, bDateOnly)
                End If
                If IsDate(pToModDate) Then
                    dtMod = CDate(pToModDate)
                    ' The upper bound follows the same rules as the lower one. Either bound may be
                    ' absent, which leaves that side of the range open.
                    bDateOnly = pToModTime = "" AndAlso (Not pToModDate.Contains("T") AndAlso Not pToModDate.Contains(" "))
                    If pToModTime <> "" Then
                        sDateTime = Trim(pToModDate & " " & pToModTime)
                        If IsDate(sDateTime) Then
                            dtMod = CDate(sDateTime)
                            bDateOnly = False
                        End If
                    End If
                    poQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(dtMod, bDateOnly)
                End If
            ElseIf IsDate(MelvotorITSync.FromTxnDateTime) Then
                dtMod = MelvotorITSync.FromTxnDateTime
                poQuery.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(dtMod)
            End If
            If bUseIterator Then
                ' Ern is cleared so the check below can tell whether setting the iterator raised
                ' qbErrNotInVer. The handler resumes past that error, and any other error leaves
                ' the function.
                Common.Ern = 0
                ' An empty iterator ID starts a new iteration, and a returned ID continues it. For
                ' example, the first call with pIterationMax 500 starts and gets back an ID and a
                ' remaining count. The caller passes both back, and the next call continues, with
                ' each call asking for at most 500 orders.
                If pOutInIteratorID = "" Then
                    poQuery.iterator.SetValue(QBFC16.ENiterator.itStart)
                Else
                    poQuery.iterator.SetValue(QBFC16.ENiterator.itContinue)
                    poQuery.iteratorID.SetValue(pOutInIteratorID)
                End If
                If Common.Ern = 0 Then
                    poQuery.ORTxnQuery.TxnFilter.MaxReturned.SetValue(pIterationMax)
                Else
                    ' When the iterator fields are not in the negotiated version, the query runs
                    ' once with no MaxReturned limit.
                    bUseIterator = False
                End If
            End If
            ' A zero or negative value, including the default -99, becomes 1 before the request.
            ' On status 1 it is later set to 0, or it is replaced by the iterator's remaining
            ' count when iterating.
            If Not (pOutInIteratorRemaining > 0) Then
                pOutInIteratorRemaining = 1
            End If
            sStatusMessage = ""
            sStatusSeverity = ""
            ' Owner ID "0" asks QuickBooks to return custom field values with each order, which
            ' feed the two custom field lists.
            poQuery.OwnerIDList.Add("0")
            ' Line items are always requested so the line lists can be filled, while linked
            ' transactions are included only when pGetLinked is set.
            poQuery.IncludeLineItems.SetValue(True)
            poQuery.IncludeLinkedTxns.SetValue(pGetLinked)
            responseSet = QBSessionManager.DoRequests(requestSet)
            ' A stop request takes priority over the response: nothing is read, RetB becomes
            ' Canceled and the result stays False.
            If MelvotorITSync.bStop Then
                bStopIgnore = False
                Common.RetB = eRetB.Canceled
            Else
                ' Only the first response is read, because the set holds a single query.
                Response = responseSet.ResponseList.GetAt(0)
                iStatusCode = Response.StatusCode
                sStatusMessage = Response.StatusMessage
                sStatusSeverity = Response.StatusSeverity
                Msg = "PurchaseOrderQuery Status: Code = " & iStatusCode & ", Message = " & sStatusMessage & ", Severity = " & sStatusSeverity & vbCrLf
                poRetList = CType(Response.Detail, QBFC16.IPurchaseOrderRetList)
                ' Status 1 counts as success with nothing left to fetch, and the lists are not
                ' touched.
                If iStatusCode = 1 Then
                    PurchaseOrderQuerySub = True
                    pOutInIteratorRemaining = 0
                Else
                    ' Any other status above 1 except 530 ends the call with the code and message
                    ' in pOutReason. Status 0 and 530 fall through to read the data.
                    If iStatusCode > 1 And Not (iStatusCode = 530) Then
                        pOutReason = iStatusCode & " " & sStatusMessage
                        GoTo L1
                    End If
                    If bUseIterator Then
                        ' Iterator state is copied back so the caller can pass it into the next
                        ' call.
                        pOutInIteratorID = Response.iteratorID
                        pOutInIteratorRemaining = Response.iteratorRemainingCount
                    End If
                    If poRetList IsNot Nothing Then
                        ' The header, header custom field, line and line custom field lists are
                        ' filled from the returned orders, and the function result follows the
                        ' populate result.
                        If Not PopulateRALRIRENPurchaseOrderData("PurchaseOrder", poRetList, pGetLinked, pPurchaseOrderHeaderFromQBLO, pPurchaseOrderHeaderCustomFieldFromQBLO, pPurchaseOrderLineFromQBLO, pPurchaseOrderLineCustomFieldFromQBLO, pOutReason, "", "") Then
                            ' A reason of a single space is treated as nothing worth logging.
                            If pOutReason <> " " Then
                                Common.fnDebug("PopulateRALRIRENPurchaseOrderData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            PurchaseOrderQuerySub = False
                            ' A cancellation raised inside the populate step jumps straight to the
                            ' exit log.
                            If Common.RetB = eRetB.Canceled Then
                                GoTo L1
                            End If
                        Else
                            PurchaseOrderQuerySub = True
                        End If
                    End If
                    Common.fnDebug("PurchaseOrder Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
                End If
            End If
' Every path, including the error handler, leaves through here, so the exit is always logged with
' the result and reason.
L1:
            Common.fnDebug("PurchaseOrder Query Sub exit " & PurchaseOrderQuerySub & " " & pOutReason & " count=" & iCount, 5, False, True, False, False, False, False, 3000000)
            Exit Function
L3:
            Common.Ern = Err.Number
            Common.Erd = Err.Description
            Msg = "PurchaseOrder Query Sub Err=" & Common.Ern & " " & Common.Erd
            ' qbErrNotInVer marks a field the negotiated qbXML version lacks. Resume Next skips
            ' just that statement, and the query goes on without it.
            If Common.Ern = qbErrNotInVer Then
                Resume Next
            End If
            ' Dumping the request and response XML shows exactly what was sent and received when
            ' the call failed.
            If requestSet IsNot Nothing Then
                Common.fnDebug(requestSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If
            If responseSet IsNot Nothing Then
                Common.fnDebug(responseSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If
            ' The caller gets the error number and text in pOutReason. The result keeps the value
            ' it had at the failure, normally False.
            pOutReason = Msg
            Msg = "Unable to complete PurchaseOrder Query " & Common.NL & Msg
            Resume L1
        End Function

        ''' <summary>
        ''' Fetches payment terms into pPaymentTermFromQBLO by way of TermsCollection, which is
        ''' module-level, cleared on entry and still filled after return. Filter precedence is
        ''' pListID, then pName, then active status with an optional modification date range. No
        ''' iterator is set, so of the iteration parameters only pOutInIteratorRemaining changes,
        ''' becoming 0 on status 1.
        ''' </summary>
        Public Function TermsQuerySub(ByRef pPaymentTermFromQBLO As List(Of ZaltaNex.RALRIREN.PaymentTermFromQB),
                                      Optional pName As String = "",
                                      Optional pListID As String = "",
                                      Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll,
                                      Optional pFromModDateTime As Date = Nothing,
                                      Optional pToModDateTime As Date = Nothing,
                                      Optional pUseIteration As Boolean = True,
                                      Optional pIterationMax As Integer = 500,
                                      Optional ByRef pOutListID As String = "",
                                      Optional ByRef pOutEditSequence As String = "",
                                      Optional ByRef pOutInIteratorID As String = "",
                                      Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                      Optional pIterationChunkReturn As Boolean = True,
                                      Optional ByRef pOutReason As String = "") As Boolean
            Dim bOK As Boolean
            Dim iResp As Integer
            Dim sTemp As String
            Dim iStatusCode As Integer
            Dim sStatusMessage As String = ""
            Common.WhereAt = "TermsQuerySub"
            On Error GoTo L3
            Dim requestSet As QBFC16.IMsgSetRequest
            Dim responseSet As QBFC16.IMsgSetResponse
            Dim termsQuery As QBFC16.ITermsQuery
            Dim respList As QBFC16.IResponseList
            Dim iRespType, iTerm As Short
            Dim termsRetList As QBFC16.IORTermsRetList
            Dim termsRet As QBFC16.IORTermsRet
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then
                Common.fnDebug("Terms Query Sub Entered " & pName & ", " & pListID, 5, False, True, False, False, False, False, 3000000)
            End If
            requestSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then
                Common.fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
            End If
            requestSet.ClearRequests()
            requestSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue
            ' Clearing first means the collection holds only terms from this call.
            Common.CollectionClear(TermsCollection)
            ' The session is opened after the request set is built but before DoRequests needs it.
            If Not QBOpened Then
                QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
            End If
            termsQuery = requestSet.AppendTermsQueryRq()
            ' A ListID takes precedence, and when it is empty a name is tried next.
            If pListID <> "" AndAlso pListID <> "" Then
                If pListID <> "" Then
                    QBAddVal(termsQuery.ORListQuery.ListIDList, pListID, False)
                ElseIf pName <> "" Then
                    QBAddVal(termsQuery.ORListQuery.FullNameList, pName, False)
                Else
                    termsQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
                End If
            ElseIf pName <> "" Then
                QBAddVal(termsQuery.ORListQuery.FullNameList, pName, False)
            Else
                termsQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
                ' Date.MinValue is the default for both Date parameters, so leaving them out sends
                ' no date filter.
                If pFromModDateTime <> Date.MinValue OrElse pToModDateTime <> Date.MinValue Then
                    Dim bDateOnly As Boolean
                    If pFromModDateTime <> Date.MinValue Then
                        ' CStr leaves out the time part of a Date whose time is midnight, so a
                        ' string with no space is sent as date-only. For example, a midnight value
                        ' converts to the date text alone and filters by day, while a value with a
                        ' time of day converts with a space and keeps its time.
                        sTemp = CStr(pFromModDateTime)
                        bDateOnly = Not sTemp.Contains(" ")
                        termsQuery.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, bDateOnly)
                    End If
                    If pToModDateTime <> Date.MinValue Then
                        sTemp = CStr(pToModDateTime)
                        bDateOnly = Not sTemp.Contains(" ")
                        termsQuery.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, bDateOnly)
                    End If
                End If
            End If
            responseSet = QBSessionManager.DoRequests(requestSet)
            ' The first response's status decides the path, and the loop below then walks every
            ' response in the set.
            Response = responseSet.ResponseList.GetAt(0)
            Msg = "Status: Code = " & Response.StatusCode & ", Message = " & Response.StatusMessage & ", Severity = " & Response.StatusSeverity & vbCrLf
            iStatusCode = Response.StatusCode
            sStatusMessage = Response.StatusMessage
            ' Status 1 counts as success with nothing remaining, and no terms are collected.
            If iStatusCode = 1 Then
                bOK = True
                pOutInIteratorRemaining = 0
            Else
                ' Any other status above 1 except 530 returns False with the code and message in
                ' pOutReason.
                If iStatusCode > 1 And Not (iStatusCode = 530) Then
                    pOutReason = iStatusCode & " " & sStatusMessage
                    GoTo L1
                End If
                respList = responseSet.ResponseList
                termsRetList = Nothing
                termsRet = Nothing
                For iResp = 0 To respList.Count - 1
                    Response = respList.GetAt(iResp)
                    ' Terms are collected only when the first status is 0, so a 530 status
                    ' collects nothing and leaves bOK False.
                    If iStatusCode = 0 Then
                        If Response.Detail IsNot Nothing Then
                            iRespType = Response.Type.GetValue()
                            ' Only responses of this type code are read as terms lists.
                            If iRespType = 1119 Then
                                termsRetList = CType(Response.Detail, QBFC16.IORTermsRetList)
                                For iTerm = 0 To termsRetList.Count - 1
                                    termsRet = termsRetList.GetAt(iTerm)
                                    ' Terms are added only for unfiltered queries. A name or
                                    ' ListID lookup therefore sets bOK True without filling the
                                    ' collection or the caller's list.
                                    If pName = "" AndAlso pListID = "" Then
                                        If TermsCollection Is Nothing Then
                                            TermsCollection = New Collection
                                        End If
                                        TermsCollection.Add(termsRet)
                                    End If
                                    bOK = True
                                Next
                            End If
                        End If
                    End If
                Next
                ' The caller's list is built only when at least one term was collected, and the
                ' populate result then replaces bOK.
                If TermsCollection IsNot Nothing AndAlso TermsCollection.Count > 0 Then
                    If Not PopulateRALRIRENTermsData(TermsCollection, pPaymentTermFromQBLO, pOutReason) Then
                        If pOutReason <> " " Then
                            Common.fnDebug("Creating pPaymentTermsFromQBList from TermsCollection failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        bOK = False
                        If Common.RetB = eRetB.Canceled Then
                            GoTo L1
                        End If
                    Else
                        bOK = True
                    End If
                End If
                Common.fnDebug("Terms Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
            End If
L1:
            ' The exit log reports the collection size, or " none " when the collection was never
            ' created.
            sTemp = " none "
            If TermsCollection IsNot Nothing Then
                sTemp = " count=" & TermsCollection.Count
            End If
            Common.fnDebug("Terms Query Sub Exit " & bOK & " " & pOutReason & sTemp, 5, False, True, False, False, False, False, 3000000)
            Return bOK
L3:
            Common.Ern = Err.Number
            Common.Erd = Err.Description
            Msg = "Terms Query Sub Err=" & Common.Ern & " " & Common.Erd
            ' As in the purchase order query, a field missing from the negotiated version is
            ' skipped and the query continues.
            If Common.Ern = qbErrNotInVer Then
                Resume Next
            End If
            If requestSet IsNot Nothing Then
                Common.fnDebug(requestSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If
            If responseSet IsNot Nothing Then
                Common.fnDebug(responseSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If
            ' The error text goes back through pOutReason, and bOK keeps the value it had at the
            ' failure.
            pOutReason = Msg
            Msg = "Unable to complete Terms Query " & Common.NL & Msg
            Resume L1
        End Function

    End Module

End Namespace
