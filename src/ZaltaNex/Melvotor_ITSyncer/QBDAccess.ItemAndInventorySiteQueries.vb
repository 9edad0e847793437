' Builds one QuickBooks Desktop SDK (QBFC16) query for items or for inventory sites, sends it
' through the shared session manager and hands any returned records to PopulateRALRIRENItemData or
' PopulateRALRIRENInventorySiteData, which fill the caller's lists. Filters are applied in this
' order of precedence: a ListID, then a name, then a modification-date range, and otherwise the
' active status alone. Both functions lean on module-level state: QBOpened and QBSessionManager,
' QBCountry/qbMaj/qbMin, Response, Msg, Ern/Erd, RetB and the stop flag MelvotorITSync.bStop. The
' item query can page through results: callers pass back the returned pOutInIteratorID and repeat
' the call while pOutInIteratorRemaining is above zero. Runtime errors jump to a local handler
' that logs the request and response XML and returns the error text in pOutReason.
Option Strict Off
Option Explicit On

Imports System.Web.HttpUtility
Imports Interop
Imports System.ServiceModel
Imports ZaltaNex.ZaltaNex


Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

    ' ItemQuerySub - handles item retrieval on request. If you need to query Items in a certain way independently of who is calling, update
    ' code here. 
    ' 04/19/07 updated for time on FromModDate and ToMoDdate
    Public Function ItemQuerySub(Optional ByRef pItemFromQBLO As List(Of ZaltaNex.RALRIREN.ItemFromQB) = Nothing, Optional ByRef pItemCustomFieldFromQBLO As List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB) = Nothing _
            , Optional ByRef pItemLineFromQBLO As List(Of ZaltaNex.RALRIREN.ItemLineFromQB) = Nothing, Optional ByVal pName As String = "" _
           , Optional ByVal pActive As Interop.QBFC16.ENActiveStatus = Interop.QBFC16.ENActiveStatus.asAll, Optional ByRef pCol As Collection = Nothing _
           , Optional ByRef pAR() As String = Nothing, Optional ByRef pAcctNoAR() As String = Nothing, Optional ByRef pListIDar() As String = Nothing, Optional ByVal pMatchCriterion As String = "" _
           , Optional ByVal pListID As String = "", Optional ByVal pFromModDate As String = "", Optional ByVal pFromModTime As String = "" _
           , Optional ByVal pToModDate As String = "", Optional ByVal pToModTime As String = "", Optional ByVal pUseIteration As Boolean = True, Optional ByVal pIterationMax As Integer = 500, Optional ByRef pItemNdx As Integer = 0, Optional ByVal pUseItemArray As Boolean = False, Optional ByVal pNewItemArray As Boolean = False _
           , Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "" _
          , Optional ByRef pOutInIteratorID As String = "", Optional ByRef pOutInIteratorRemaining As Integer = -99 _
          , Optional ByVal pIterationChunkReturn As Boolean = True, Optional ByRef pOutReason As String = "") As Boolean

        ' Retval starts False and is set True only by status 1 or by a successful populate, so a
        ' stop or a rejected status returns False.
        Dim Retval As Boolean

        Dim loopCount As Integer, Dateval As System.DateTime, InputString As String
        Dim loopLimit As Integer = 0
        WhereAt = "ItemQuerySub"
        On Error GoTo DisplayError

        Dim bGotIterator As Boolean

        Dim ItemRet As Interop.QBFC16.IORItemRet
        Dim ResponseList As Interop.QBFC16.IResponseList
        Dim RequestMsgSet As Interop.QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As Interop.QBFC16.IMsgSetResponse
        Dim ItemQuery As Interop.QBFC16.IItemQuery
        Dim d As System.DateTime
        Dim ResValCode As Integer
        Dim ResValMsg As String
        Dim ResValSev As String

        Dim ItemList As Interop.QBFC16.IORItemRetList

        fnDebug("Item Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)

        ' The outputs and the module-level RetB are cleared on entry, so a Canceled left by an
        ' earlier call cannot be mistaken for a stop during this one.
        pOutEditSequence = ""
        pOutListID = ""
        RetB = 0
        pOutReason = ""

        ItemRet = Nothing
        ' ItemRetCollection is not declared in this function, so this replaces a module-level
        ' collection on every call.
        ItemRetCollection = New Collection

        ' The session is opened lazily with the configured company file, so callers need not open
        ' it first.
        If QBOpened = False Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        ' pCol is always replaced. Unless pUseItemArray is True, the three arrays are cut back to
        ' a single empty slot (ReDim without Preserve) and pItemNdx restarts at 0. With
        ' pUseItemArray True, the caller's arrays and index are kept.
        pCol = New Collection
        loopCount = 0
        If pUseItemArray = False Then
            ReDim pAR(loopCount)
            pItemNdx = 0
            ReDim pAcctNoAR(loopCount)
            ReDim pListIDar(loopCount)
        Else
            loopCount = loopCount
        End If

        ' ok do we iterate?
        bGotIterator = False
        ' Iteration is used only for open-ended queries. A call with pName "Widget" or with a
        ' ListID runs as a single request even when pUseIteration is True.
        If pUseIteration = True AndAlso pName = "" AndAlso pListID = "" Then
            bGotIterator = True
        End If

        ' A fresh request set is built for the configured country and SDK version, and
        ' ClearRequests leaves ItemQuery as its only request, which is why the response is later
        ' read at index 0.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin), 5, False, True, False, False, False, False, 3000000)
        RequestMsgSet.ClearRequests()
        RequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue

        ItemQuery = RequestMsgSet.AppendItemQueryRq()

        ItemQuery.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)

        ' A ListID wins over everything else. A name is used only when there is no ListID, and the
        ' date range only when neither is given.
        If Len(pListID) > 0 Then
            ' CObj makes this a late-bound call, which compiles only because Option Strict is Off
            ' at the top of the file.
            CObj(ItemQuery).ORItemListQuery.ListIDList.Add(pListID)
        Else
            'based on the QBSDK Program Guide
            If Len(pName) > 0 Then
                If Len(pMatchCriterion) > 0 Then ' used as a default
                    ' pMatchCriterion must hold the numeric value of the SDK match-criterion enum.
                    ' A non-numeric string makes CInt raise, which lands in DisplayError.
                    ItemQuery.ORListQuery.ListFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(CInt(pMatchCriterion))
                    ItemQuery.ORListQuery.ListFilter.ORNameFilter.NameFilter.Name.SetValue(pName)
                Else
                    ' With no match criterion, pName is sent as an exact full name.
                    CObj(ItemQuery).ORItemListQuery.FullNameList.Add(pName)
                End If
            Else
                ' Either bound may be given alone. A string that IsDate rejects is silently
                ' ignored rather than reported.
                If IsDate(pFromModDate) = True OrElse IsDate(pToModDate) = True Then

                    Dim bDateOnly As Boolean
                    If IsDate(pFromModDate) = True Then
                        d = pFromModDate
                        ' bDateOnly is True only when no time is passed and the date text has no
                        ' "T" or space. A bare calendar date with an empty time therefore filters
                        ' by whole day, while a date string that carries its own time keeps that
                        ' time.
                        bDateOnly = (pFromModTime = "" AndAlso (pFromModDate.Contains("T") = False AndAlso pFromModDate.Contains(" ") = False))
                        If pFromModTime <> "" Then
                            ' With pFromModTime "08:15", the text becomes the date followed by "
                            ' 08:15" and is sent with its time. If that combined text does not
                            ' parse, d stays at the date's midnight, and bDateOnly is already
                            ' False because the time was not empty.
                            InputString = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(InputString) = True Then
                                d = CDate(InputString)
                                bDateOnly = False
                            End If
                        End If
                        ItemQuery.ORListQuery.ListFilter.FromModifiedDate.SetValue(d, bDateOnly)
                    End If
                    If IsDate(pToModDate) = True Then
                        ' The upper bound follows the same rules as the lower bound, using
                        ' pToModDate and pToModTime.
                        d = pToModDate
                        bDateOnly = (pToModTime = "" AndAlso (pToModDate.Contains("T") = False AndAlso pToModDate.Contains(" ") = False))
                        If pToModTime <> "" Then
                            InputString = Trim(pToModDate & " " & pToModTime)
                            If IsDate(InputString) = True Then
                                d = CDate(InputString)
                                bDateOnly = False
                            End If
                        End If
                        ItemQuery.ORListQuery.ListFilter.ToModifiedDate.SetValue(d, bDateOnly)
                    End If
                Else
                    'based on the QBSDK Program Guide
                    QBSetVal(ItemQuery.ORListQuery.ListFilter.ActiveStatus, pActive, False, False, False, True)
                End If
            End If

        End If

        If bGotIterator = True Then
            ' Ern is reset so that the check below can tell whether setting the iterator raised an
            ' error.
            Ern = 0
            If pOutInIteratorID = "" Then
                ItemQuery.iterator.SetValue(Interop.QBFC16.ENiterator.itStart)
            Else
                ItemQuery.iterator.SetValue(Interop.QBFC16.ENiterator.itContinue)
                ItemQuery.iteratorID.SetValue(pOutInIteratorID)
            End If

            ' If the iterator fields are unsupported, the handler resumes at the next line with
            ' Ern set to qbErrNotInVer. This check then drops iteration, and the query runs
            ' without a MaxReturned limit.
            If Ern = 0 Then
                ' pIterationMax (500 by default) caps the records per chunk. With 1200 matching
                ' items, the first call returns 500 and a remaining count of 700.
                ItemQuery.ORListQuery.ListFilter.MaxReturned.SetValue(pIterationMax)
            Else
                bGotIterator = False
            End If
        End If

        ' The default -99, or a leftover 0, becomes 1. Status 1 later resets it to 0, and an
        ' iterated response replaces it with the SDK's remaining count; otherwise the caller sees
        ' 1.
        If pOutInIteratorRemaining <= 0 Then
            pOutInIteratorRemaining = 1 ' Consider at least one remaining iteration
        End If

        ResValMsg = ""
        ResValSev = ""
        If DoingQBOE = False Then
            ' Except when DoingQBOE is set, OwnerID "0" asks the SDK to include the public custom
            ' fields (data extensions), which PopulateRALRIRENItemData receives alongside
            ' pItemCustomFieldFromQBLO.
            ItemQuery.OwnerIDList.Add("0")
        End If

        ' The request is sent through the shared session, which must already be open from QBOpen
        ' above.
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' The stop flag is checked after DoRequests, so a stop discards the response already
        ' received. RetB = eRetB.Canceled marks the stop and Retval stays False.
        If MelvotorITSync.bStop = True Then
            bStopIgnore = False
            RetB = eRetB.Canceled
            GoTo ProgExit
        End If

        ' Only one request was appended, so the first response is its result. Response and Msg are
        ' module-level and stay visible to other code after the call.
        Response = ResponseMsgSet.ResponseList.GetAt(0)
        ResValCode = Response.StatusCode
        ResValMsg = Response.StatusMessage
        ResValSev = Response.StatusSeverity

        Msg = "Item Query Status: Code = " & ResValCode & ", Message = " & ResValMsg & ", Severity = " & ResValSev & vbCrLf

        ItemList = Response.Detail

        ' Status 1 is the SDK's "no matching records" result and counts as success with nothing
        ' remaining to iterate.
        Select Case ResValCode
            Case 1 ' no records found
                Retval = True
                pOutInIteratorRemaining = 0

            Case Else
                ' Status 0, and 530 as a tolerated timeout, fall through as success. Every other
                ' positive code returns False with the code and message in pOutReason.
                If ResValCode > 1 And ResValCode <> 530 Then ' ignore 530 tolerance timeout message
                    pOutReason = ResValCode & " " & ResValMsg
                    GoTo ProgExit
                End If

                ' No problems found

                If bGotIterator = True Then
                    ' The iterator ID and remaining count are returned only when iterating, and
                    ' the caller must pass them back to get the next chunk.
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If

                ' A success status that carries no detail leaves Retval False.
                If Not ItemList Is Nothing Then
                    If Not PopulateRALRIRENItemData(ItemList, pItemFromQBLO, pItemCustomFieldFromQBLO, pItemLineFromQBLO, pOutReason, "", "") Then
                        If pOutReason <> " " Then
                            fnDebug("PopulateRALRIRENItemData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        Retval = False
                        If RetB = eRetB.Canceled Then
                            GoTo ProgExit
                        End If
                    Else
                        Retval = True
                    End If
                Else
                    ' no items retrieved 
                End If

                fnDebug("Item Query Sub end sub", 5, False, True, False, False, False, False, 3000000)

        End Select

' Every path, including the stop, a rejected status and the error handler, ends here. Exits that
' skip the populate step return False.
ProgExit:
        fnDebug("Item Query Sub exit " & Retval & " " & pOutReason & " count=" & loopLimit, 5, False, True, False, False, False, False, 3000000)
        Return Retval

DisplayError:
        ' Ern and Erd are module-level, so the last error stays visible to other code after the
        ' call.
        Ern = Err.Number
        Erd = Err.Description

        Msg = "Item Query Sub Err=" & Ern & " " & Erd
        ' The SDK raises qbErrNotInVer when a field is absent in the negotiated version. Execution
        ' simply continues after the failing line, which the iterator check above relies on.
        If Ern = qbErrNotInVer Then
            Resume Next ' quickly past the one showing up
        End If
        ' The request and response are dumped as XML when they exist, so a failed query can be
        ' replayed or inspected from the log.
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
        pOutReason = Msg

        Msg = "Unable to complete Item Query " & NL & Msg
        ' Resume clears the error state and returns through ProgExit with Retval as it stood,
        ' normally False, and with pOutReason holding the error text.
        Resume ProgExit

    End Function

    ' InventorySiteQuerySub - handles InventorySite retrieval on request. If you need to query InventorySites in a certain way independently of who is calling, update
    ' code here. 
    ' 04/19/07 updated for time on FromModDate and ToMoDdate
    Public Function InventorySiteQuerySub(Optional ByRef pInventorySiteFromQBLO As List(Of ZaltaNex.RALRIREN.InventorySiteFromQB) = Nothing _
      , Optional ByVal pName As String = "" _
          , Optional ByVal pActive As Interop.QBFC16.ENActiveStatus = Interop.QBFC16.ENActiveStatus.asAll, Optional ByVal pMatchCriterion As String = "" _
          , Optional ByVal pListID As String = "", Optional ByVal pFromModDate As String = "", Optional ByVal pFromModTime As String = "" _
          , Optional ByVal pToModDate As String = "", Optional ByVal pToModTime As String = "", Optional ByVal pUseIteration As Boolean = True, Optional ByVal pIterationMax As Integer = 500, Optional ByRef pItemNdx As Integer = 0, Optional ByVal pUseItemArray As Boolean = False, Optional ByVal pNewItemArray As Boolean = False _
          , Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "" _
          , Optional ByRef pOutInIteratorID As String = "", Optional ByRef pOutInIteratorRemaining As Integer = -99 _
          , Optional ByVal pIterationChunkReturn As Boolean = True, Optional ByRef pOutReason As String = "") As Boolean
        ' Follows the same flow as ItemQuerySub, but builds an InventorySite query and fills only
        ' pInventorySiteFromQBLO.
        Dim Retval As Boolean

        Dim loopCount As Integer, Dateval As System.DateTime, InputString As String
        Dim loopLimit As Integer = 0
        WhereAt = "InventorySiteQuerySub"
        On Error GoTo DisplayError

        Dim bGotIterator As Boolean

        Dim InventorySiteRet As Interop.QBFC16.IInventorySiteRet
        Dim ItemRetCollection As Collection
        Dim RequestMsgSet As Interop.QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As Interop.QBFC16.IMsgSetResponse
        Dim InventorySiteQuery As Interop.QBFC16.IInventorySiteQuery
        Dim d As System.DateTime
        Dim ResValCode As Integer
        Dim ResValMsg As String
        Dim ResValSev As String

        Dim InventorySiteList As Interop.QBFC16.IInventorySiteRetList

        fnDebug("InventorySite Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)

        pOutEditSequence = ""
        pOutListID = ""
        RetB = 0
        pOutReason = ""

        InventorySiteRet = Nothing
        ' Unlike ItemQuerySub, this ItemRetCollection is a local that shadows the module-level
        ' one, so that one is left untouched.
        ItemRetCollection = New Collection

        ' The session is opened on demand here as well, using the same company file.
        If QBOpened = False Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        bGotIterator = False
        GoTo CreateRq
CreateRq:
        ' The request set is rebuilt from the same country and version settings, so the single
        ' appended query is read back at index 0.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin), 5, False, True, False, False, False, False, 3000000)
        RequestMsgSet.ClearRequests()
        RequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue

        InventorySiteQuery = RequestMsgSet.AppendInventorySiteQueryRq()

        ' The active status goes on InventorySiteFilter, the filter group for this request type.
        InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.ActiveStatus.SetValue(pActive)

        ' The same precedence applies here: a ListID first, then a name, then the date range.
        If Len(pListID) > 0 Then
            InventorySiteQuery.ORInventorySiteQuery.ListIDList.Add(pListID)
        Else
            'based on the QBSDK Program Guide
            If Len(pName) > 0 Then
                If Len(pMatchCriterion) > 0 Then ' used as a default
                    ' As in the item query, pMatchCriterion must hold the enum's numeric value, or
                    ' CInt raises into DisplayError.
                    InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(CInt(pMatchCriterion))
                    InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.ORNameFilter.NameFilter.Name.SetValue(pName)
                Else
                    InventorySiteQuery.ORInventorySiteQuery.FullNameList.Add(pName)
                End If
            Else
                ' The date bounds use the same date-only and time-combining rules as ItemQuerySub.
                If IsDate(pFromModDate) = True OrElse IsDate(pToModDate) = True Then

                    Dim bDateOnly As Boolean
                    If IsDate(pFromModDate) = True Then
                        d = pFromModDate
                        ' The rule matches ItemQuerySub: a bare date with no time filters by whole
                        ' day.
                        bDateOnly = (pFromModTime = "" AndAlso (pFromModDate.Contains("T") = False AndAlso pFromModDate.Contains(" ") = False))
                        If pFromModTime <> "" Then
                            InputString = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(InputString) = True Then
                                d = CDate(InputString)
                                bDateOnly = False
                            End If
                        End If
                        InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.FromModifiedDate.SetValue(d, bDateOnly)
                    End If
                    If IsDate(pToModDate) = True Then
                        d = pToModDate
                        bDateOnly = (pToModTime = "" AndAlso (pToModDate.Contains("T") = False AndAlso pToModDate.Contains(" ") = False))
                        If pToModTime <> "" Then
                            InputString = Trim(pToModDate & " " & pToModTime)
                            If IsDate(InputString) = True Then
                                d = CDate(InputString)
                                bDateOnly = False
                            End If
                        End If
                        InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.ToModifiedDate.SetValue(d, bDateOnly)
                    End If
                Else
                    'based on the QBSDK Program Guide
                    QBSetVal(InventorySiteQuery.ORInventorySiteQuery.InventorySiteFilter.ActiveStatus, pActive, False, False, False, True)
                End If
            End If

        End If


        ResValMsg = ""
        ResValSev = ""


        ' A stop that arrives while this call is in progress discards the response that has just
        ' come back.
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' A stop discards the response already received and returns False with RetB = eRetB.Canceled.
        If MelvotorITSync.bStop = True Then
            bStopIgnore = False
            RetB = eRetB.Canceled
            GoTo ProgExit
        End If

        ' The module-level Response is overwritten here, so after this call it no longer holds any
        ' earlier item query's result.
        Response = ResponseMsgSet.ResponseList.GetAt(0)
        ResValCode = Response.StatusCode
        ResValMsg = Response.StatusMessage
        ResValSev = Response.StatusSeverity

        Msg = "InventorySiteQuery Status: Code = " & ResValCode & ", Message = " & ResValMsg & ", Severity = " & ResValSev & vbCrLf

        InventorySiteList = Response.Detail

        ' Status 1 means no sites matched. It returns True and sets the remaining count to 0.
        Select Case ResValCode
            Case 1 ' no records found
                Retval = True
                pOutInIteratorRemaining = 0

            Case Else
                ' Status 0 and 530 count as success. Any other positive code returns False with the code and message.
                If ResValCode > 1 And ResValCode <> 530 Then ' ignore 530 tolerance timeout message
                    pOutReason = ResValCode & " " & ResValMsg
                    GoTo ProgExit
                End If

                ' No problems found

                If bGotIterator = True Then
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If

                ' A success status with no site list leaves Retval False, just as in the item
                ' query.
                If Not InventorySiteList Is Nothing Then
                    If Not PopulateRALRIRENInventorySiteData(InventorySiteList, pInventorySiteFromQBLO, pOutReason, "", "") Then
                        If pOutReason <> " " Then
                            fnDebug("PopulateRALRIRENInventorySiteData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        Retval = False
                        If RetB = eRetB.Canceled Then
                            GoTo ProgExit
                        End If
                    Else
                        Retval = True
                    End If
                Else
                    ' no InventorySites retrieved 
                End If

                fnDebug("InventorySite Query Sub end sub", 5, False, True, False, False, False, False, 3000000)

        End Select

' All exits log and return from this point.
ProgExit:
        fnDebug("InventorySite Query Sub exit " & Retval & " " & pOutReason & " count=" & loopLimit, 5, False, True, False, False, False, False, 3000000)
        Return Retval

DisplayError:
        Ern = Err.Number
        Erd = Err.Description

        Msg = "InventorySite Query Sub Err=" & Ern & " " & Erd
        ' An unsupported field skips to the next line instead of aborting the query.
        If Ern = qbErrNotInVer Then
            Resume Next ' quickly past the one showing up
        End If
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
        ' The handler's text, which carries the error number and description, becomes the reason
        ' returned to the caller.
        pOutReason = Msg

        Msg = "Unable to complete InventorySite Query " & NL & Msg
        Resume ProgExit

    End Function

End Module
End Namespace
