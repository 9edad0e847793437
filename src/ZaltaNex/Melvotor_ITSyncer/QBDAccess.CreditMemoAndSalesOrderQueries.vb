' Runs credit-memo and sales-order queries through the open QBFC16 session and hands each returned
' batch to a populate routine that fills the caller's ByRef lists. Both functions follow one path:
' open the company file if needed, build a single query request, and pick its filter in order of
' precedence (ID, then name for credit memos, then a modified-date range, then the program-wide
' transaction start date). They then optionally attach an iterator, send the request, and read
' status, iterator state and Detail from the first response. An iterating caller repeats the call,
' passing pOutInIteratorID and pOutInIteratorRemaining back in, until the remaining count reaches
' zero. Status and errors pass through shared globals such as WhereAt, RetB, Ern, Msg, Response
' and MelvotorITSync.bStop, so overlapping calls would overwrite one another's values.
Imports QBFC16 = Interop.QBFC16

Namespace ZaltaNex.Melvotor_ITSyncer

Partial Module QBDAccess

    'Constants

    'Global objects

    'Version Control Variables

#Region "CreditMemos"
    ''' <summary>
    ''' Returns True when the query matched nothing (status 1) or when the returned credit memos
    ''' were loaded into the lists. Returns False on an error status other than 0, 1 and 530, on a
    ''' populate failure, on a stop request or on a trapped run-time error. The five lists are only
    ''' passed through to the populate routine and are not created here.
    ''' </summary>
    Public Function CreditMemoQuerySub(Optional ByRef pSalesTransactionHeaderFromQBLO As List(Of RALRIREN.SalesTransactionHeaderFromQB) = Nothing _
                                    , Optional ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB) = Nothing _
                                    , Optional ByRef pSalesTransactionLineFromQBLO As List(Of RALRIREN.SalesTransactionLineFromQB) = Nothing _
                                    , Optional ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB) = Nothing _
                                    , Optional ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB) = Nothing _
                                    , Optional pName As String = "" _
                                    , Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll _
                                    , Optional pMatchCriterion As String = "" _
                                    , Optional pListID As String = "" _
                                    , Optional pFromTxnDate As String = "" _
                                    , Optional pFromModDate As String = "" _
                                    , Optional pFromModTime As String = "" _
                                    , Optional pToModDate As String = "" _
                                    , Optional pToModTime As String = "" _
                                    , Optional pUseIteration As Boolean = True _
                                    , Optional pIterationMax As Integer = 500 _
                                    , Optional ByRef pItemNdx As Integer = 0 _
                                    , Optional pUseItemArray As Boolean = False _
                                    , Optional pNewItemArray As Boolean = False _
                                    , Optional ByRef pOutListID As String = "" _
                                    , Optional ByRef pOutEditSequence As String = "" _
                                    , Optional ByRef pOutInIteratorID As String = "" _
                                    , Optional ByRef pOutInIteratorRemaining As Integer = -99 _
                                    , Optional pIterationChunkReturn As Boolean = True _
                                    , Optional pGetLinked As Boolean = False _
                                    , Optional ByRef pOutReason As String = "") As Boolean

        ' Starting as False means every early exit, the error trap included, reports failure
        ' unless a later step has already recorded success.
        CreditMemoQuerySub = False
        WhereAt = "CreditMemoQuerySub"
        ' From here any run-time error jumps to ErrorTrap; a not-in-version error resumes at the
        ' next statement instead, which is what lets the iterator setup below detect it through
        ' Ern.
        On Error GoTo ErrorTrap
        Dim lvName As String = "CreditMemo Query Sub entry " & pName
        Dim RetStr As String
        fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)

        Dim pCount As Integer
        pCount = 0
        pOutEditSequence = ""  'initialize return variables
        pOutListID = ""        'initialize return variables
        ' RetB is shared, so clearing it here means an eRetB.Canceled value seen after the
        ' populate call was set during this call.
        RetB = 0
        pOutReason = ""        'initialize return variables
        Dim myCreditMemoRet As QBFC16.ICreditMemoRet = Nothing
        Dim datestr As String
        Dim pd As Date
        Dim Detail As QBFC16.ICreditMemoRetList
        Dim myList As Collection = New Collection
        Dim RequestMsgSet As QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As QBFC16.IMsgSetResponse
        Dim RetCode As Integer
        Dim RetMsg As String
        Dim RetSev As String

        ' Opens the configured company file on demand, because QBSessionManager below needs an
        ' open session.
        If QBOpened = False Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        ' Iteration needs both the caller's request and a query not narrowed to one entity; a
        ' lookup by name or ID goes out as one request with no iterator and no MaxReturned cap.
        Dim pUseIterator As Boolean = False
        If pUseIteration = True Then   'this indicates the caller wants to use iteration
            If pName = "" AndAlso pListID = "" Then   'we will only use iterations if we are not searching on a particular entity.
                pUseIterator = True
            End If
        End If

        ' The request set is built for the country and SDK version in QBCountry, qbMaj and qbMin;
        ' setting a field that version lacks raises qbErrNotInVer, which the error trap skips
        ' over.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then
            RetStr = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
            fnDebug(RetStr, 5, False, True, False, False, False, False, 3000000)
        End If

        ' Clearing leaves the set holding only the one query appended next, which is why the
        ' response is read at index 0.
        RequestMsgSet.ClearRequests()

        ' roeContinue keeps the SDK processing the set after a failed request; the failure is then
        ' read from the response status below.
        RequestMsgSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue

        Dim CreditMemoQueryRq As QBFC16.ICreditMemoQuery
        CreditMemoQueryRq = RequestMsgSet.AppendCreditMemoQueryRq()

        ' A non-empty pListID wins and filters by the entity's list ID, a name comes next, and the
        ' date filters apply only when both are empty, so a lookup by ID or name is never limited
        ' by date.
        If Len(pListID) > 0 Then
            CreditMemoQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.ListIDList.Add(pListID)
        Else
            If Len(pName) > 0 Then
                If Len(pMatchCriterion) > 0 Then
                    ' The cast to Object makes the MatchCriterion call late-bound and resolved at
                    ' run time; if that call fails, the error trap decides whether execution
                    ' continues.
                    CType(CreditMemoQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList, Object).MatchCriterion.SetValue(pMatchCriterion)
                    CreditMemoQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                Else
                    CreditMemoQueryRq.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                End If
            Else
                ' Either bound alone is enough, since each is set independently; giving only
                ' pToModDate asks for everything modified up to that point.
                If IsDate(pFromModDate) = True OrElse IsDate(pToModDate) = True Then
                    Dim dateOnly As Boolean
                    If IsDate(pFromModDate) = True Then
                        pd = CDate(pFromModDate)
                        ' dateOnly is True only for a bare date with no separate time and no 'T'
                        ' or space inside. A date string alone gives True, while the same date
                        ' with pFromModTime '14:30' is joined into '<date> 14:30', parses, and is
                        ' sent with its time and dateOnly False. If the joined text fails to
                        ' parse, pd keeps the value parsed from pFromModDate alone (midnight for a
                        ' bare date), but dateOnly is already False because pFromModTime is
                        ' non-empty.
                        dateOnly = pFromModTime = "" _
                                   AndAlso (Not pFromModDate.Contains("T") _
                                   AndAlso Not pFromModDate.Contains(" "))
                        'fromdate only actually has a date part, try to calc a time part
                        If pFromModTime <> "" Then
                            datestr = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(datestr) = True Then
                                pd = CDate(datestr)
                                dateOnly = False
                            End If
                        End If
                        CreditMemoQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(pd, dateOnly)
                    End If
                    If IsDate(pToModDate) = True Then
                        ' The upper bound follows the same date and time rule, applied to
                        ' pToModDate and pToModTime.
                        pd = CDate(pToModDate)
                        dateOnly = pToModTime = "" _
                                   AndAlso (Not pToModDate.Contains("T") _
                                   AndAlso Not pToModDate.Contains(" "))
                        If pToModTime <> "" Then
                            datestr = Trim(pToModDate & " " & pToModTime)
                            If IsDate(datestr) = True Then
                                pd = CDate(datestr)
                                dateOnly = False
                            End If
                        End If
                        CreditMemoQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(pd, dateOnly)
                    End If
                Else
                    ' With no ID, name or modified-date bound, the program-wide FromTxnDateTime
                    ' limits results by transaction date; if it is not a valid date, no date
                    ' filter is set at all.
                    If IsDate(MelvotorITSync.FromTxnDateTime) Then
                        pd = MelvotorITSync.FromTxnDateTime
                        CreditMemoQueryRq.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(pd)
                    End If
                End If
            End If
        End If

        If pUseIterator = True Then
            ' Ern is cleared so that a qbErrNotInVer raised while setting the iterator fields,
            ' which the trap records in Ern before resuming past it, switches this call to a
            ' single non-iterated request.
            Ern = 0
            ' An empty iterator ID starts a new pass; otherwise the ID returned by the previous
            ' call continues it, so the caller must hand the same ByRef variable back between
            ' chunks.
            If pOutInIteratorID = "" Then
                CreditMemoQueryRq.iterator.SetValue(QBFC16.ENiterator.itStart)
            Else
                CreditMemoQueryRq.iterator.SetValue(QBFC16.ENiterator.itContinue)
                CreditMemoQueryRq.iteratorID.SetValue(pOutInIteratorID)
            End If
            If Ern = 0 Then
                ' MaxReturned caps each chunk. With 1,200 matches and the default of 500, three
                ' calls return 500 (700 remaining), 500 (200 remaining) and then 200 (0
                ' remaining).
                CreditMemoQueryRq.ORTxnQuery.TxnFilter.MaxReturned.SetValue(pIterationMax)
            Else
                pUseIterator = False
            End If
        End If

        ' A zero or negative remaining count, the -99 default included, is raised to 1 before the
        ' request; afterwards only status 1 or an iterated response changes it.
        If pOutInIteratorRemaining <= 0 Then
            pOutInIteratorRemaining = 1
        End If

        RetMsg = ""
        RetSev = ""
        ' Owner ID 0 asks the SDK to return the public data-extension (custom field) values with
        ' each transaction.
        CreditMemoQueryRq.OwnerIDList.Add("0")
        ' Line items are requested on every call, while linked transactions are added only when
        ' pGetLinked is True; pGetLinked is also passed to the populate routine.
        CreditMemoQueryRq.IncludeLineItems.SetValue(True)
        CreditMemoQueryRq.IncludeLinkedTxns.SetValue(pGetLinked)

        ' DoRequests sends the set and returns only once the response set has come back.
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
        ' A stop request raised while the query ran discards the response, so the function returns
        ' False with RetB set to eRetB.Canceled, bStopIgnore cleared and pOutReason left empty.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            RetB = eRetB.Canceled
        Else
            ' Response is a shared global, so its status and iterator fields hold only until the
            ' next query overwrites them.
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            RetCode = Response.StatusCode
            RetMsg = Response.StatusMessage
            RetSev = Response.StatusSeverity
            ' Msg keeps the status summary in a shared global; the error trap replaces it if a
            ' run-time error follows.
            Msg = "CreditMemoQuery Status: Code = " & RetCode & ", Message = " & RetMsg & ", Severity = " & RetSev & vbCrLf
            Detail = CType(Response.Detail, QBFC16.ICreditMemoRetList)
            ' Status 1 means no matching records. The call succeeds with nothing added, and the
            ' remaining count is zeroed so an iterating caller stops.
            If RetCode = 1 Then
                CreditMemoQuerySub = True
                pOutInIteratorRemaining = 0
            Else
                ' Status 0 and 530 go on to read Detail, and any other non-zero status goes to the
                ' exit with its status message.
                If RetCode > 1 And Not RetCode = 530 Then   '530 = orphaned account in Detail
                    ' The reason text is the code and message joined by a space, and the function
                    ' still returns False.
                    pOutReason = RetCode & " " & RetMsg
                    GoTo doneObjSub
                End If
                If pUseIterator = True Then
                    ' The iterator ID and remaining count are copied back only when an iterator
                    ' was sent, ready for the caller's next call.
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If
                ' A Nothing Detail on status 0 or 530 leaves the result False with no reason text.
                If Not (Detail Is Nothing) Then
                    ' The populate routine receives the whole returned list together with the
                    ' caller's ByRef lists, and its success alone decides the True result for a
                    ' response that carries data.
                    If Not PopulateRALRIRENCreditMemoData("CreditMemo", Detail, pGetLinked, pSalesTransactionHeaderFromQBLO, pSalesTransactionHeaderCustomFieldFromQBLO, pSalesTransactionLineFromQBLO, pSalesTransactionLineCustomFieldFromQBLO, pSalesTransactionLinkedTransactionFromQBLO, pOutReason, "", "") Then
                        ' A reason made of a single space is not logged; any other value, the
                        ' empty string included, is logged.
                        If pOutReason <> " " Then
                            fnDebug("PopulateRALRIRENCreditMemoData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        CreditMemoQuerySub = False
                        ' On cancellation the end-sub log line is skipped; any other populate
                        ' failure also reaches the common exit, passing through that log line
                        ' first.
                        If RetB = eRetB.Canceled Then 'we've been asked to stop
                            GoTo doneObjSub
                        End If
                    Else
                        CreditMemoQuerySub = True
                    End If
                Else
                    'no-op
                End If
                fnDebug("CreditMemo Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
            End If
        End If

' Every path ends here, the error trap included, and the result and reason are logged.
doneObjSub:
        fnDebug("CreditMemo Query Sub exit " & CreditMemoQuerySub & " " & pOutReason & " count=" & pCount, 5, False, True, False, False, False, False, 3000000)

        ' Exit Function keeps normal flow from falling into ErrorTrap.
        Exit Function

ErrorTrap:
        ' Err values are copied to the shared Ern and Erd, which is how the iterator setup detects
        ' a skipped not-in-version error.
        Ern = Err.Number
        Erd = Err.Description
        Msg = "CreditMemo Query Sub Err=" & Ern & " " & Erd
        ' A field the SDK version does not support is skipped by resuming at the statement after
        ' the one that failed, so the rest of the request is still built and sent.
        If Ern = qbErrNotInVer Then
            Resume Next
        End If
        ' Both message sets are written to the debug log as XML so the failing request and any
        ' response can be examined.
        If Not RequestMsgSet Is Nothing Then
            lvName = RequestMsgSet.ToXMLString()
            fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If Not ResponseMsgSet Is Nothing Then
            lvName = ResponseMsgSet.ToXMLString()
            fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If
        ' pOutReason gets the error number and description, while the shared Msg gets a readable
        ' prefix.
        pOutReason = Msg
        Msg = "Unable to complete CreditMemo Query " & NL & Msg

        ' Resume clears the error state and continues at the common exit; the return value keeps
        ' whatever was last assigned.
        Resume doneObjSub
    End Function
#End Region

#Region "New SalesOrders"
    ''' <summary>
    ''' Same flow and return rules as CreditMemoQuerySub, but for sales orders, with four caller
    ''' lists and no linked-transaction list; the filtering differs as noted below.
    ''' </summary>
    Public Function SalesOrderQuerySub(Optional ByRef pSalesOrderHeaderFromQBLO As List(Of RALRIREN.SalesOrderHeaderFromQB) = Nothing _
                   , Optional ByRef pSalesOrderHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesOrderHeaderCustomFieldFromQB) = Nothing _
                    , Optional ByRef pSalesOrderLineFromQBLO As List(Of RALRIREN.SalesOrderLineFromQB) = Nothing _
                    , Optional ByRef pSalesOrderLineCustomFieldFromQBLO As List(Of RALRIREN.SalesOrderLineCustomFieldFromQB) = Nothing _
                    , Optional pName As String = "" _
                    , Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll _
                    , Optional pMatchCriterion As String = "" _
                    , Optional pListID As String = "" _
                    , Optional pFromTxnDate As String = "" _
                    , Optional pFromModDate As String = "" _
                    , Optional pFromModTime As String = "" _
                    , Optional pToModDate As String = "" _
                    , Optional pToModTime As String = "" _
                    , Optional pUseIteration As Boolean = True _
                    , Optional pIterationMax As Integer = 500 _
                    , Optional ByRef pItemNdx As Integer = 0 _
                    , Optional pUseItemArray As Boolean = False _
                    , Optional pNewItemArray As Boolean = False _
                    , Optional ByRef pOutListID As String = "" _
                    , Optional ByRef pOutEditSequence As String = "" _
                    , Optional ByRef pOutInIteratorID As String = "" _
                    , Optional ByRef pOutInIteratorRemaining As Integer = -99 _
                    , Optional pIterationChunkReturn As Boolean = True _
                    , Optional pGetLinked As Boolean = False _
                    , Optional ByRef pOutReason As String = "") As Boolean

        SalesOrderQuerySub = False
        WhereAt = "SalesOrderQuerySub"
        On Error GoTo ErrorTrap
        Dim lvName As String = "SalesOrder Query Sub entry " & pName
        Dim RetStr As String
        fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)

        Dim pCount As Integer
        pCount = 0
        pOutEditSequence = ""  'initialize return variables
        pOutListID = ""        'initialize return variables
        RetB = 0
        pOutReason = ""        'initialize return variables
        Dim mySalesOrderRet As QBFC16.ISalesOrderRet = Nothing
        Dim datestr As String
        Dim pd As Date
        Dim Detail As QBFC16.ISalesOrderRetList
        Dim myList As Collection = New Collection
        Dim RequestMsgSet As QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As QBFC16.IMsgSetResponse
        Dim RetCode As Integer
        Dim RetMsg As String
        Dim RetSev As String

        If QBOpened = False Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        ' A non-empty pName still turns iteration off here, although the sales-order filter below
        ' does not use pName.
        Dim pUseIterator As Boolean = False
        If pUseIteration = True Then   'this indicates the caller wants to use iteration
            If pName = "" AndAlso pListID = "" Then   'we will only use iterations if we are not searching on a particular entity.
                pUseIterator = True
            End If
        End If

        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then
            RetStr = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
            fnDebug(RetStr, 5, False, True, False, False, False, False, 3000000)
        End If

        RequestMsgSet.ClearRequests()

        RequestMsgSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue

        Dim SalesOrderQueryRq As QBFC16.ISalesOrderQuery
        SalesOrderQueryRq = RequestMsgSet.AppendSalesOrderQueryRq()
        ' pListID is added as a transaction ID rather than an entity list ID; when it is empty,
        ' only the date filters apply, with no name filter.
        If Len(pListID) > 0 Then
            SalesOrderQueryRq.ORTxnNoAccountQuery.TxnIDList.Add(pListID)
        Else
            ' The modified-date rule is the same as in the credit-memo query, applied through
            ' TxnFilterNoAccount.
            If IsDate(pFromModDate) = True OrElse IsDate(pToModDate) = True Then
                Dim dateOnly As Boolean
                If IsDate(pFromModDate) = True Then
                    pd = CDate(pFromModDate)
                    dateOnly = pFromModTime = "" _
                               AndAlso (Not pFromModDate.Contains("T") _
                               AndAlso Not pFromModDate.Contains(" "))
                    'fromdate only actually has a date part, try to calc a time part
                    If pFromModTime <> "" Then
                        datestr = Trim(pFromModDate & " " & pFromModTime)
                        If IsDate(datestr) = True Then
                            pd = CDate(datestr)
                            dateOnly = False
                        End If
                    End If
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(pd, dateOnly)
                End If
                If IsDate(pToModDate) = True Then
                    pd = CDate(pToModDate)
                    dateOnly = pToModTime = "" _
                               AndAlso (Not pToModDate.Contains("T") _
                               AndAlso Not pToModDate.Contains(" "))
                    If pToModTime <> "" Then
                        datestr = Trim(pToModDate & " " & pToModTime)
                        If IsDate(datestr) = True Then
                            pd = CDate(datestr)
                            dateOnly = False
                        End If
                    End If
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(pd, dateOnly)
                End If
            Else
                ' Falls back to the program-wide FromTxnDateTime, as the credit-memo query does.
                If IsDate(MelvotorITSync.FromTxnDateTime) Then
                    pd = MelvotorITSync.FromTxnDateTime
                    SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(pd)
                End If
            End If
        End If

        ' Iterator setup and the Ern check work as in the credit-memo query, except that
        ' MaxReturned sits on TxnFilterNoAccount.
        If pUseIterator = True Then
            Ern = 0
            If pOutInIteratorID = "" Then
                SalesOrderQueryRq.iterator.SetValue(QBFC16.ENiterator.itStart)
            Else
                SalesOrderQueryRq.iterator.SetValue(QBFC16.ENiterator.itContinue)
                SalesOrderQueryRq.iteratorID.SetValue(pOutInIteratorID)
            End If
            If Ern = 0 Then
                SalesOrderQueryRq.ORTxnNoAccountQuery.TxnFilterNoAccount.MaxReturned.SetValue(pIterationMax)
            Else
                pUseIterator = False
            End If
        End If

        ' A zero or negative remaining count is raised to 1 here as well; only status 1 or an
        ' iterated response changes it later.
        If pOutInIteratorRemaining <= 0 Then
            pOutInIteratorRemaining = 1
        End If

        RetMsg = ""
        RetSev = ""
        SalesOrderQueryRq.OwnerIDList.Add("0")
        SalesOrderQueryRq.IncludeLineItems.SetValue(True)
        SalesOrderQueryRq.IncludeLinkedTxns.SetValue(pGetLinked)

        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
        ' A stop request discards the response, as in the credit-memo query.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            RetB = eRetB.Canceled
        Else
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            RetCode = Response.StatusCode
            RetMsg = Response.StatusMessage
            RetSev = Response.StatusSeverity
            Msg = "SalesOrderQuery Status: Code = " & RetCode & ", Message = " & RetMsg & ", Severity = " & RetSev & vbCrLf
            Detail = CType(Response.Detail, QBFC16.ISalesOrderRetList)
            ' Status 1 again means no matches: success, with the remaining count zeroed.
            If RetCode = 1 Then
                SalesOrderQuerySub = True
                pOutInIteratorRemaining = 0
            Else
                ' Any status above 1 other than 530 ends the call with the code and message as the
                ' reason.
                If RetCode > 1 And Not RetCode = 530 Then   '530 = orphaned account in Detail
                    pOutReason = RetCode & " " & RetMsg
                    GoTo doneObjSub
                End If
                If pUseIterator = True Then
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If
                If Not (Detail Is Nothing) Then
                    ' Sales-order rows are loaded without a linked-transaction list, although
                    ' pGetLinked is still passed on.
                    If Not PopulateRALRIRENSalesOrderData("SalesOrder", Detail, pGetLinked, pSalesOrderHeaderFromQBLO, pSalesOrderHeaderCustomFieldFromQBLO, pSalesOrderLineFromQBLO, pSalesOrderLineCustomFieldFromQBLO, pOutReason, "", "") Then
                        If pOutReason <> " " Then
                            fnDebug("PopulateRALRIRENSalesOrderData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        SalesOrderQuerySub = False
                        If RetB = eRetB.Canceled Then 'we've been asked to stop
                            GoTo doneObjSub
                        End If
                    Else
                        SalesOrderQuerySub = True
                    End If
                Else
                    'no-op
                End If
                fnDebug("SalesOrder Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
            End If
        End If

doneObjSub:
        fnDebug("SalesOrder Query Sub exit " & SalesOrderQuerySub & " " & pOutReason & " count=" & pCount, 5, False, True, False, False, False, False, 3000000)

        ' Exit Function keeps normal flow from falling into ErrorTrap.
        Exit Function

ErrorTrap:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "SalesOrder Query Sub Err=" & Ern & " " & Erd
        ' A not-in-version error resumes at the next statement, so the request is still sent
        ' without the unsupported field.
        If Ern = qbErrNotInVer Then
            Resume Next
        End If
        If Not RequestMsgSet Is Nothing Then
            lvName = RequestMsgSet.ToXMLString()
            fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If Not ResponseMsgSet Is Nothing Then
            lvName = ResponseMsgSet.ToXMLString()
            fnDebug(lvName, 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If
        pOutReason = Msg
        Msg = "Unable to complete SalesOrder Query " & NL & Msg

        ' Continues at the common exit, keeping whatever return value was last assigned.
        Resume doneObjSub
    End Function
#End Region

End Module
End Namespace
