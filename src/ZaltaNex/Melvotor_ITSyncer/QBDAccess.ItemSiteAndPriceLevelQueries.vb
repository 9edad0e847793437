' Sends single query requests for item sites and price levels over a shared QBFC session and hands
' the results back to the caller. Each function opens the company file if needed, builds one
' request, and filters by list ID, then name, then modified-date range, in that order of
' precedence. It sends the request through QBSessionManager and reads the status of the first
' response. Item-site rows go through PopulateRALRIRENItemSiteData into a caller list and can be
' paged with an iterator ID and remaining count returned ByRef; the price-level list is returned
' raw in one reply. Both functions overwrite the shared module fields WhereAt, RetB, Msg,
' Response, Ern and Erd, and send runtime errors to a handler that skips unsupported fields and
' otherwise logs the XML.
Imports Interop.QBFC16
Imports ZaltaNex.Melvotor_ITSyncer
Imports ZaltaNex.RALRIREN
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


    ''' <summary>
    ''' Runs one item-site query and passes the rows to PopulateRALRIRENItemSiteData. When a page
    ''' iterator is used, the caller calls again with the returned iterator ID until the remaining
    ''' count reaches zero.
    ''' </summary>
    Public Function ItemSiteQuerySub(Optional ByRef pItemSiteFromQBLO As List(Of ItemSiteFromQB) = Nothing,
                                     Optional pName As String = "",
                                     Optional pActive As ENActiveStatus = ENActiveStatus.asAll,
                                     Optional pMatchCriterion As String = "",
                                     Optional pListID As String = "",
                                     Optional pFromModDate As String = "",
                                     Optional pFromModTime As String = "",
                                     Optional pToModDate As String = "",
                                     Optional pToModTime As String = "",
                                     Optional pUseIteration As Boolean = True,
                                     Optional pIterationMax As Integer = 500,
                                     Optional ByRef pItemNdx As Integer = 0,
                                     Optional ByVal pUseItemArray As Boolean = False, Optional ByVal pNewItemArray As Boolean = False,
                                     Optional ByRef pOutListID As String = "",
                                     Optional ByRef pOutEditSequence As String = "",
                                     Optional ByRef pOutInIteratorID As String = "",
                                     Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                     Optional ByVal pIterationChunkReturn As Boolean = True,
                                    Optional ByRef pOutReason As String = "") As Boolean

        ' Worked starts False, so any exit before status 1 or a successful populate returns False,
        ' cancellation included.
        Dim Worked As Boolean
        Dim I As Integer = 0
        Dim ModDate As String

        ' WhereAt records the running routine in shared state, and On Error sends any runtime
        ' error to L3.
        WhereAt = "ItemSiteQuerySub"
        On Error GoTo L3

        Dim bUseIterator As Boolean
        Dim lItemSiteRet As IItemSitesRet
        Dim lCol As Collection
        Dim lRequestMsgSet As IMsgSetRequest
        Dim lResponseMsgSet As IMsgSetResponse
        Dim lItemSitesQuery As IItemSitesQuery
        Dim lDate As Date
        Dim lStatusCode As Integer
        Dim lStatusMessage As String
        Dim lStatusSeverity As String
        Dim lItemSiteRetList As IItemSitesRetList
        Dim lListID As String


        fnDebug("ItemSite Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)

        ' Outputs and the shared RetB are cleared so nothing from an earlier call leaks in; the
        ' iterator ID and remaining count are left as passed because they carry paging state
        ' between calls.
        pOutEditSequence = ""
        pOutListID = ""
        RetB = 0
        pOutReason = ""
        lItemSiteRet = Nothing
        lCol = New Microsoft.VisualBasic.Collection
        ' A request set needs an open session, so the company file is opened on demand when
        ' QBOpened is False.
        If Not QBOpened Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If
        bUseIterator = False
        ' Only broad queries are paged: a lookup by name or list ID is sent without an iterator
        ' even when pUseIteration is True.
        If pUseIteration AndAlso pName = "" AndAlso pListID = "" Then
            bUseIterator = True
        End If

        ' The request is built for the country and SDK version held in module state; a field newer
        ' than that version raises qbErrNotInVer, which L3 resumes past.
        lRequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin), 5, False, True, False, False, False, False, 3000000)

        lRequestMsgSet.ClearRequests()
        ' With roeContinue a failing request still returns a response, and its status code is
        ' checked below.
        lRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        lItemSitesQuery = lRequestMsgSet.AppendItemSitesQueryRq

        ' The filters exclude each other: a list ID wins, then a name, then modified dates, and
        ' with none of them the query is unfiltered; the list ID is matched through the site
        ' filter.
        If Len(pListID) > 0 Then
            lItemSitesQuery.ORItemSitesQuery.ItemSitesFilter.ORItemSitesFilter.ItemSiteFilter.SiteFilter.ORSiteFilter.ListIDList.Add(pListID)
        ElseIf Len(pName) > 0 Then
            ' A match criterion turns the name into a partial-name filter; without one the name
            ' must equal a full name exactly.
            If Len(pMatchCriterion) > 0 Then
                lItemSitesQuery.ORItemSitesQuery.ItemSitesFilter.ORItemSitesFilter.NameFilter.MatchCriterion.SetValue(pMatchCriterion)
                lItemSitesQuery.ORItemSitesQuery.ItemSitesFilter.ORItemSitesFilter.NameFilter.Name.SetValue(pName)
            Else
                lItemSitesQuery.ORItemSitesQuery.FullNameList.Add(pName)
            End If
        Else
            ' Either bound may be given alone, and a bound whose text does not parse as a date is
            ' left out.
            If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                Dim bFmtOnly As Boolean
                If IsDate(pFromModDate) Then
                    lDate = CDate(pFromModDate)
                    ' bFmtOnly is True only for a bare date: no separate time, and no "T" or space
                    ' in the text; a value with a "T" and a clock time sets it False, so the time
                    ' is kept.
                    bFmtOnly = (pFromModTime = "" AndAlso Not pFromModDate.Contains("T") AndAlso Not pFromModDate.Contains(" "))
                    If pFromModTime <> "" Then
                        ' appears that Time is passed seperately
                        ModDate = Trim(pFromModDate & " " & pFromModTime)
                        ' If the joined date and time does not parse, lDate keeps the date alone,
                        ' but bFmtOnly is already False because a time argument was given.
                        If IsDate(ModDate) Then
                            lDate = ModDate
                            bFmtOnly = False
                        End If
                    End If
                    lItemSitesQuery.ORItemSitesQuery.ItemSitesFilter.FromModifiedDate.SetValue(lDate, bFmtOnly)
                End If
                ' The upper bound follows the same rules as the lower bound above.
                If IsDate(pToModDate) Then
                    lDate = CDate(pToModDate)
                    bFmtOnly = (pToModTime = "" AndAlso Not pToModDate.Contains("T") AndAlso Not pToModDate.Contains(" "))
                    If pToModTime <> "" Then
                        ' appears that Time is passed seperately
                        ModDate = Trim(pToModDate & " " & pToModTime)
                        If IsDate(ModDate) Then
                            lDate = ModDate
                            bFmtOnly = False
                        End If
                    End If
                    lItemSitesQuery.ORItemSitesQuery.ItemSitesFilter.ToModifiedDate.SetValue(lDate, bFmtOnly)
                End If
            End If
        End If

        If bUseIterator Then
            ' Ern is cleared here so that a qbErrNotInVer raised by the iterator fields, which L3
            ' resumes past, shows as a nonzero Ern below and turns paging off for this request.
            Ern = 0
            ' An empty ID starts a new page sequence; a non-empty one continues the sequence that
            ' the previous call returned, so the caller must pass that ID back unchanged.
            If pOutInIteratorID = "" Then
                lItemSitesQuery.iterator.SetValue(ENiterator.itStart)
            Else
                lItemSitesQuery.iterator.SetValue(ENiterator.itContinue)
                lItemSitesQuery.iteratorID.SetValue(pOutInIteratorID)
            End If
            If Ern = 0 Then
                ' pIterationMax caps the rows per page. For example, 1,200 matching sites at the
                ' default 500 arrive over three calls, with remaining counts of 700, 200 and 0.
                lItemSitesQuery.MaxReturned.SetValue(pIterationMax)
            Else
                bUseIterator = False
            End If
        End If
        ' The default -99, or any value of zero or less, becomes 1, so the count stays positive
        ' until a response sets it; exits on cancellation, an error status or a runtime error
        ' leave it at that value.
        If pOutInIteratorRemaining <= 0 Then pOutInIteratorRemaining = 1

        lStatusMessage = ""
        lStatusSeverity = ""
        lResponseMsgSet = QBSessionManager.DoRequests(lRequestMsgSet)
        ' Cancellation is checked after the request returns: the reply is dropped, RetB reports
        ' Canceled and Worked stays False.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            RetB = eRetB.Canceled
            GoTo EXIT_ITEM
        End If

        ' Only one query was appended, so the first response holds its status and detail; Response
        ' and Msg are shared module fields.
        Response = lResponseMsgSet.ResponseList.GetAt(0)
        lStatusCode = Response.StatusCode
        lStatusMessage = Response.StatusMessage
        lStatusSeverity = Response.StatusSeverity
        Msg = "ItemSiteQuery Status: Code = " & lStatusCode & ", Message = " & lStatusMessage & ", Severity = " & lStatusSeverity & vbCrLf
        lItemSiteRetList = Response.Detail

        ' Status 1 is treated as success with nothing more to read. Status 530 goes on like 0 and
        ' its detail is processed. Any other code above 1 ends the query with its status as the reason.
        If lStatusCode = 1 Then
            Worked = True : pOutInIteratorRemaining = 0 : GoTo EXIT_ITEM
        ElseIf lStatusCode > 1 And lStatusCode <> 530 Then
            pOutReason = lStatusCode & " " & lStatusMessage
            GoTo EXIT_ITEM
        End If
        ' The iterator ID and remaining count go back ByRef for the next call; a query without
        ' paging reports 0 remaining, so one call finishes it.
        If bUseIterator Then
            pOutInIteratorID = Response.iteratorID
            pOutInIteratorRemaining = Response.iteratorRemainingCount
        Else
            pOutInIteratorRemaining = 0
        End If
        ' When the reply has no detail nothing is populated, and Worked stays False even with
        ' status 0.
        If lItemSiteRetList IsNot Nothing Then
            ' PopulateRALRIRENItemSiteData converts the returned rows into pItemSiteFromQBLO and
            ' fills pOutReason when it fails.
            If Not PopulateRALRIRENItemSiteData(lItemSiteRetList, pItemSiteFromQBLO, pOutReason, "", "") Then
                If pOutReason <> " " Then fnDebug("PopulateRALRIRENItemSiteData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                Worked = False
                If RetB = eRetB.Canceled Then GoTo EXIT_ITEM
            Else
                Worked = True
            End If
        End If
        fnDebug("ItemSite Query Sub end sub", 5, False, True, False, False, False, False, 3000000)

' Every path ends here, including the error handler through Resume, and the function returns
' Worked.
EXIT_ITEM:
        fnDebug("ItemSite Query Sub exit " & Worked & " " & pOutReason & " count=" & I, 5, False, True, False, False, False, False, 3000000)
        Return Worked
L3:
        ' The error number goes into the shared Ern, which the iterator setup above checks to see
        ' whether a field was skipped.
        Ern = Err.Number
        Erd = Err.Description
        Msg = "ItemSite Query Sub Err=" & Ern & " " & Erd

        ' qbErrNotInVer means the field is not in the request's SDK version; Resume Next goes on
        ' at the statement after the failing one and leaves that field unset.
        If Ern = qbErrNotInVer Then
            Resume Next
        End If

        'quick crude output
        If Not lRequestMsgSet Is Nothing Then
            fnDebug(lRequestMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If Not lResponseMsgSet Is Nothing Then
            fnDebug(lResponseMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        ' The caller gets the error number and description through pOutReason; Resume EXIT_ITEM
        ' clears the error and returns Worked, which is False unless it was set True before the
        ' failure.
        pOutReason = Msg

        Msg = "Unable to complete ItemSite Query " & NL & Msg
        Resume EXIT_ITEM
    End Function

    ''' <summary>
    ''' Runs one price-level query and hands the raw result list back through pPriceLevelRetList for
    ''' the caller to read; no iterator is set on the request, so all matches come back in a single
    ''' reply.
    ''' </summary>
    Public Function PriceLevelQuerySub(Optional ByVal pName As String = "",
                                  Optional ByVal pActive As ENActiveStatus = ENActiveStatus.asAll,
                                  Optional ByVal pMatchCriterion As String = "",
                                  Optional ByVal pListID As String = "",
                                  Optional ByVal pFromModDate As String = "",
                                  Optional ByVal pFromModTime As String = "",
                                  Optional ByVal pToModDate As String = "",
                                  Optional ByVal pToModTime As String = "",
                                  Optional ByVal pUseIteration As Boolean = True, Optional ByVal pIterationMax As Integer = 500,
                                  Optional ByRef pItemNdx As Integer = 0,
                                  Optional ByVal pUseItemArray As Boolean = False, Optional ByVal pNewItemArray As Boolean = False,
                                   Optional ByRef pPriceLevelRetList As IPriceLevelRetList = Nothing,
                                   Optional ByRef pOutListID As String = "",
                                   Optional ByRef pOutEditSequence As String = "",
                                   Optional ByRef pOutInIteratorID As String = "",
                                   Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                   Optional ByVal pIterationChunkReturn As Boolean = True,
                                    Optional ByRef pOutReason As String = "") As Boolean

        ' Worked starts True here, so cancellation returns True with RetB set to Canceled; only an
        ' error status sets it False.
        Dim Worked As Boolean = True
        Dim I As Integer = 0
        Dim ModDate As String

        WhereAt = "PriceLevelQuerySub"
        On Error GoTo L2
        Dim bUseIterator As Boolean
        Dim lPriceLevelRet As IPriceLevelRet
        Dim lCol As Collection
        Dim lRequestMsgSet As IMsgSetRequest
        Dim lResponseMsgSet As IMsgSetResponse
        Dim lPriceLevelQuery As IPriceLevelQuery
        Dim lDate As Date
        Dim lStatusCode As Integer
        Dim lStatusMessage As String
        Dim lStatusSeverity As String

        fnDebug("PriceLevel Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)

        ' Outputs and the shared RetB are cleared first, the same as in the item-site query.
        pOutEditSequence = ""
        pOutListID = ""
        RetB = 0
        pOutReason = ""
        lPriceLevelRet = Nothing
        lCol = New Microsoft.VisualBasic.Collection
        If Not QBOpened Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If
        bUseIterator = False
        ' This query never pages, so the remaining count is set to 0 at the start and never
        ' signals more pages.
        pOutInIteratorRemaining = 0

        lRequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin), 5, False, True, False, False, False, False, 3000000)
        lRequestMsgSet.ClearRequests()
        lRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        lPriceLevelQuery = lRequestMsgSet.AppendPriceLevelQueryRq
        ' The active-status filter is set before the branch, except for a lookup by list ID or full name.
        If Len(pListID) = 0 AndAlso (Len(pName) = 0 OrElse Len(pMatchCriterion) > 0) Then
            lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.ActiveStatus.SetValue(pActive)
        End If
        If Len(pListID) > 0 Then
            lPriceLevelQuery.ORPriceLevelQuery.ListIDList.Add(pListID)
        ElseIf Len(pName) > 0 Then
            If Len(pMatchCriterion) > 0 Then
                ' CInt requires pMatchCriterion to be numeric text; non-numeric text raises a
                ' runtime error that L2 handles.
                lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(CInt(pMatchCriterion))
                lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.ORNameFilter.NameFilter.Name.SetValue(pName)
            Else
                lPriceLevelQuery.ORPriceLevelQuery.FullNameList.Add(pName)
            End If
        Else
            ' Date bounds follow the same rules as in the item-site query: a bound is skipped if
            ' it does not parse, and a bare date sets the date-only flag.
            If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                Dim bFmtOnly As Boolean
                If IsDate(pFromModDate) Then
                    lDate = CDate(pFromModDate)
                    bFmtOnly = (pFromModTime = "" AndAlso Not pFromModDate.Contains("T") AndAlso Not pFromModDate.Contains(" "))
                    If pFromModTime <> "" Then
                        ' appears that Time is passed seperately
                        ModDate = Trim(pFromModDate & " " & pFromModTime)
                        If IsDate(ModDate) Then
                            lDate = ModDate
                            bFmtOnly = False
                        End If
                    End If
                    lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.FromModifiedDate.SetValue(lDate, bFmtOnly)
                End If
                If IsDate(pToModDate) Then
                    lDate = CDate(pToModDate)
                    bFmtOnly = (pToModTime = "" AndAlso Not pToModDate.Contains("T") AndAlso Not pToModDate.Contains(" "))
                    If pToModTime <> "" Then
                        ' appears that Time is passed seperately
                        ModDate = Trim(pToModDate & " " & pToModTime)
                        If IsDate(ModDate) Then
                            lDate = ModDate
                            bFmtOnly = False
                        End If
                    End If
                    lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.ToModifiedDate.SetValue(lDate, bFmtOnly)
                End If
            Else
                ' When no name, list ID or date is given, ActiveStatus is set again through
                ' QBSetVal, after the assignment above the branch.
                QBSetVal(lPriceLevelQuery.ORPriceLevelQuery.PriceLevelFilter.ActiveStatus, pActive, False, False, False, True)
            End If
        End If

        lStatusMessage = ""
        lStatusSeverity = ""
        lResponseMsgSet = QBSessionManager.DoRequests(lRequestMsgSet)
        ' Worked keeps its starting True here, so RetB = Canceled is the only sign of
        ' cancellation.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            RetB = eRetB.Canceled
            GoTo EXIT_ITEM
        End If

        Response = lResponseMsgSet.ResponseList.GetAt(0)
        lStatusCode = Response.StatusCode
        lStatusMessage = Response.StatusMessage
        lStatusSeverity = Response.StatusSeverity
        Msg = "PriceLevelQuery Status: Code = " & lStatusCode & ", Message = " & lStatusMessage & ", Severity = " & lStatusSeverity & vbCrLf
        ' Detail goes straight to the ByRef list, so on status 0, 1 or 530 the caller reads rows
        ' from pPriceLevelRetList as the reply gave them.
        pPriceLevelRetList = Response.Detail

        If lStatusCode = 1 Then
            Worked = True : pOutInIteratorRemaining = 0 : GoTo EXIT_ITEM
        ElseIf lStatusCode > 1 And lStatusCode <> 530 Then
            Worked = False
            pOutReason = lStatusCode & " " & lStatusMessage
            GoTo EXIT_ITEM
        End If
        I = pPriceLevelRetList.Count

        fnDebug("PriceLevel Query Sub end sub", 5, False, True, False, False, False, False, 3000000)

EXIT_ITEM:
        fnDebug("PriceLevel Query Sub exit " & Worked & " " & pOutReason & " count=" & I, 5, False, True, False, False, False, False, 3000000)
        Return Worked
L2:
        ' The error handling matches L3: it records the error, resumes past qbErrNotInVer, and
        ' otherwise logs the XML and reports through pOutReason.
        Ern = Err.Number
        Erd = Err.Description
        Msg = "PriceLevel Query Sub Err=" & Ern & " " & Erd

        ' Resume Next leaves a field the SDK version lacks unset and continues building the
        ' request.
        If Ern = qbErrNotInVer Then
            Resume Next
        End If

        'quick crude output
        If Not lRequestMsgSet Is Nothing Then
            fnDebug(lRequestMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If Not lResponseMsgSet Is Nothing Then
            fnDebug(lResponseMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        ' The caller gets the error text through pOutReason, and Resume EXIT_ITEM returns the
        ' current Worked value.
        pOutReason = Msg

        Msg = "Unable to complete PriceLevel Query " & NL & Msg
        Resume EXIT_ITEM
    End Function
End Module
End Namespace
