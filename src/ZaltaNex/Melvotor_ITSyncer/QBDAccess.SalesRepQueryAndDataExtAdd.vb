' Reads sales reps from QuickBooks through QBFC, sends request sets while logging each response
' status, and writes transaction data-extension values with lock retries. SalesRepQuerySub builds
' a SalesRepQuery, sends it straight through QBSessionManager.DoRequests, gathers unfiltered
' results into the module-level SalesRepCollection and converts them with
' PopulateRALRIRENSalesRepData. qbDoRequest is the general sender: it returns per-response status
' lines and reports failures through pOutReason. DataExtAddTxnSub appends a DataExtAdd request and
' sends it through qbDoRequest, falling back to DataExtModTxnSub on status 3120. The methods share
' module state (RetB, Response, Msg, ListId, EditSequence, ResponseMsgSet), and the session must
' be opened before any request set is created.
Imports System.IO
Imports Interop.QBFC16
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess



    ' This module encapsulates the access to Quickbooks.

#Region "SalesRep"

    ''' <summary>
    ''' Returns True once any status-0 response (or status 530 when DoingQBOE is set) carries at
    ''' least one sales rep; if SalesRepCollection then holds reps, the result becomes whatever
    ''' PopulateRALRIRENSalesRepData returns. With a ListID or name filter, the only effect is that
    ''' ListId and EditSequence hold the last rep returned.
    ''' </summary>
    Public Function SalesRepQuerySub(ByRef pSalesRepFromQBLO As List(Of RALRIREN.SalesRepFromQB), Optional ByRef pName As String = "", Optional ByRef pListID As String = "", Optional ByRef pActive As ENActiveStatus = ENActiveStatus.asAll, Optional pFromModDateTime As Date = Nothing, Optional ByVal pToModDateTime As Date = Nothing, Optional pIterationMax As Integer = 300, Optional ByRef pOutInIteratorID As String = "", Optional ByRef pOutInIteratorRemaining As Integer = 0, Optional ByRef pOutReason As String = "") As Boolean

        If intLogVerbosity >= eLogVerbosity.Debug Then
            Call fnDebug("Sales Rep Query Sub Entered - NOT using iteration " & pName & ", " & pListID & " Mod From=" & pFromModDateTime & " Mod to=" & pToModDateTime)
        End If
        WhereAt = "SalesRepQuerySub"
        SalesRepQuerySub = False
        Dim i As Integer = Nothing
        Dim k As Integer = Nothing
        Dim pFromModDateAsString As String = Nothing
        Dim RequestMsgSet As IMsgSetRequest
        ' CreateMsgSetRequest below needs an open session, so the company file is opened first
        ' when needed.
        If QBOpened = False Then
            Call QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")
        End If
        'Contruct the request message set, needs a request, can query several things.  Can specify iterator, wher to start, return number requested.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then
            Call fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin))
        End If

        ' With roeContinue, QuickBooks still runs later requests after one fails, so each response
        ' in the list must be checked on its own.
        RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue           'If an error, tell it to continue
        RequestMsgSet.ClearRequests()

        Dim Emp As ISalesRepQuery
        Emp = RequestMsgSet.AppendSalesRepQueryRq()

        ' Only a full-list query rebuilds the collection, so it is emptied only when neither
        ' filter is given.
        If pListID = "" AndAlso pName = "" Then
            CollectionClear(SalesRepCollection)
        End If
        ' The filters take precedence in order: ListID, then name, then active status with
        ' optional dates; the status and date filters apply only when both ListID and name are
        ' empty.
        If pListID <> "" Then
            Emp.ORListQuery.ListIDList.Add(pListID)
        ElseIf pName <> "" Then
            Call QBAddVal(Emp.ORListQuery.FullNameList, pName, False)
        Else
            Emp.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)

            ' A Date left as Nothing equals Date.MinValue, so each bound counts as set only when
            ' the caller passed a real value.
            If pFromModDateTime <> Nothing OrElse pToModDateTime <> Nothing Then
                If pFromModDateTime <> Nothing Then
                    ' The second SetValue argument is True when the text has no space, meaning a
                    ' date with no time part; for example a midnight value converts to date text
                    ' only and is sent date-only, while a value with 2:30 PM contains a space and
                    ' is sent with its time.
                    pFromModDateAsString = CStr(pFromModDateTime)
                    Emp.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, Not (pFromModDateAsString.Contains(" ")))
                End If
                If pToModDateTime <> Nothing Then
                    ' The same string variable is reused for the upper bound, with the same space
                    ' test.
                    pFromModDateAsString = CStr(pToModDateTime)
                    Emp.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, Not (pFromModDateAsString.Contains(" ")))
                End If

            End If
        End If
        Dim ResponseMsgSet As IMsgSetResponse
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)    'send request off and get response
        ' Only the first response feeds the status log; codes 0 and 1 are not logged, and anything
        ' above 1 dumps both XML sets.
        Response = ResponseMsgSet.ResponseList.GetAt(0)
        Msg = Response.Type.GetAsString & " Status: Code = " & Response.StatusCode & ", Message = " & Response.StatusMessage & _
            ", Severity = " & Response.StatusSeverity & vbCrLf
        If Response.StatusCode > 1 Then
            Call fnDebug(Msg)
            Call fnDebug("ResponseXML " & ResponseMsgSet.ToXMLString)
            Call fnDebug("RequestXML " & RequestMsgSet.ToXMLString)
        End If
        'Check for errors above
        Dim wrkList As IResponseList
        wrkList = ResponseMsgSet.ResponseList
        For i = 0 To wrkList.Count - 1
            Response = wrkList.GetAt(i)
            ' And binds tighter than OrElse, so this reads as code 0, or (DoingQBOE and code 530).
            If Response.StatusCode = 0 OrElse DoingQBOE And Response.StatusCode = 530 Then 'OK or only another error already reported
                If Response.Detail IsNot Nothing Then
                    Dim [Type] As Int16
                    [Type] = Response.Type.GetValue
                    If [Type] = ENResponseType.rtSalesRepQueryRs Then
                        Dim SalesRepLine As ISalesRepRetList = Response.Detail
                        Dim Cnt As Int16
                        For Cnt = 0 To SalesRepLine.Count - 1
                            Dim SalesRepRet As ISalesRepRet
                            SalesRepRet = SalesRepLine.GetAt(Cnt)
                            ' These module-level values are overwritten for each rep, so after the
                            ' loop they describe the last one returned.
                            ListId = SalesRepRet.ListID.GetValue
                            EditSequence = SalesRepRet.EditSequence.GetValue
                            ' Filtered lookups leave the collection untouched; only unfiltered
                            ' queries add reps to it.
                            If Len(pName) > 0 OrElse Len(pListID) > 0 Then
                            Else
                                If Not SalesRepCollection Is Nothing Then
                                    SalesRepCollection.Add(SalesRepRet)
                                End If

                            End If
                            SalesRepQuerySub = True
                        Next
                    End If
                End If
            End If
        Next
        If SalesRepQuerySub AndAlso Not SalesRepCollection Is Nothing AndAlso SalesRepCollection.Count > 0 Then
            If Not PopulateRALRIRENSalesRepData(SalesRepCollection, pSalesRepFromQBLO, pOutReason) Then
                ' Logging is skipped only when the reason is exactly one space.
                If pOutReason <> " " Then
                    Call fnDebug("Creating pSalesRepFromQBLO from SalesRepCollection failed " & pOutReason)
                End If
                SalesRepQuerySub = False
                ' RetB = eRetB.Canceled means abort. It skips the end-of-sub log line.
                If RetB = eRetB.Canceled Then GoTo Exit_SalesRepQuerySub
            Else
                SalesRepQuerySub = True
            End If
        End If

        If intLogVerbosity >= eLogVerbosity.Debug Then
            Call fnDebug("Sales rep Query Sub end sub")
        End If
' All paths end here, logging the result, the reason and the collection count or " none ".
Exit_SalesRepQuerySub:
        Dim msg2 As String
        msg2 = " none "
        If Not SalesRepCollection Is Nothing Then
            msg2 = " count=" & SalesRepCollection.Count
        End If
        If intLogVerbosity >= eLogVerbosity.Debug Then
            Call fnDebug("Sales Rep Query Sub Exit " & SalesRepQuerySub & " " & pOutReason & msg2)
        End If
    End Function

#End Region

    ''' <summary>
    ''' Sends the chosen request set, or pXML when given, and returns True only if every response is
    ''' status 0, 530, or severity Info. Each response becomes a tab-separated line in
    ''' pOutResultsAR. A stop request, SkipSPLs, a missing response or an error status all return
    ''' False.
    ''' </summary>
    Public Function qbDoRequest(Optional ByRef pID As String = "", Optional ByRef pGetLines As Boolean = False, Optional ByRef pRequestMsgSet As IMsgSetRequest = Nothing, _
                          Optional ByRef pResponseMsgSet As IMsgSetResponse = Nothing, Optional ByRef pClearDoing As Boolean = True, Optional ByRef pReportErr As Boolean = True, _
                           Optional ByRef pCollection As Collection = Nothing, Optional ByRef pRetry As Boolean = False, _
                          Optional ByRef pOutListID As String = Nothing, Optional ByRef pOutTxnID As String = Nothing, Optional ByRef pOutEditSequence As String = Nothing, _
                          Optional ByRef pIgnoreNotInList As Boolean = False, Optional ByVal pXML As String = "", Optional ByRef pOutResultsAR() As String = Nothing, Optional ByRef pOutReason As String = "") As Boolean


        ' do QB Request, return false if fails.  
        'pXML is optional and if given will be used, otherwise built.

        Dim NumRet As Integer = Nothing
        Dim ckReturn As Boolean = Nothing
        Dim TimeString As String
        Dim qbErrorMsg As String = ""
        Dim qbSkipCode As Integer = 0
        ' Keeps the caller's original response reference so that, on exit, the module-level
        ' ResponseMsgSet is replaced only when the caller passed none.
        Dim pResponseMsgSetX As IMsgSetResponse = pResponseMsgSet
        Dim CustomerPlaceString As IVendorRet = Nothing
        Dim RequestMsgSetX As IMsgSetRequest
        Dim ResponseList3 As Object = Nothing
        Dim AfterQBSuccessDoing As String = ""
        On Error GoTo Err1
        RetB = 0 'not used
        pOutReason = ""
        ' Starts as an empty array so callers can read it even on early exits.
        pOutResultsAR = {}
        Dim startGetTime As Double
        Dim responseXML As String
        Dim i As Integer
        Dim responseCode As Integer
        Dim responseMsg As String
        Dim responseSeverity As String
        Dim responseType As String

        Call fnDebug("qb Do Request entered " & pID)
        If pClearDoing Then Doing = ""


        ' A pending stop returns False with RetB = eRetB.Canceled before anything is sent.
        If bStop Then
            ' RetB set to Canceled tells callers this False means stop rather than a QuickBooks
            ' error.
            bStopIgnore = False     'Can ignore stop each time.
            RetB = eRetB.Canceled
            GoTo WrapUp
        End If
        ' Falls back to the module-level RequestMsgSet unless the caller supplies one.
        RequestMsgSetX = RequestMsgSet

        If Not IsNothing(pRequestMsgSet) Then
            If Not pRequestMsgSet Is Nothing Then
                RequestMsgSetX = pRequestMsgSet
            End If
        End If
        ResponseList3 = Nothing
        Dim ckReturnNotSkpipSPL As Boolean = False
        responseXML = ""
        startGetTime = Microsoft.VisualBasic.Timer
        ' When SkipSPLs is set nothing is sent, and the function returns False, its default.
        If Not SkipSPLs Then 'Some
            pResponseMsgSet = Nothing 'Reset
            Call fnDebug("QB Do Request XML " & Common.NL & RequestMsgSetX.ToXMLString(), 7)

            ' pXML replaces the built set when sending, though the built set's XML was still
            ' logged above.
            If pXML = "" Then
                pResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSetX)    'send request off and get response
            Else
                Call fnDebug("QB DO Request via XML " & Common.NL & pXML)
                pResponseMsgSet = QBSessionManager.DoRequestsFromXMLString(pXML)    'send request off and get response

            End If
            ' Timer gives seconds since midnight, so this difference is the round-trip time in
            ' seconds.
            startGetTime = Microsoft.VisualBasic.Timer - startGetTime
            TimeString = Format(startGetTime, "000.0000")

            If pResponseMsgSet Is Nothing Then
                pOutReason = "response is nothing "
                GoTo WrapUp
            End If
            If pResponseMsgSet.ResponseList Is Nothing Then
                pOutReason = "Reponse list is nothing "
                GoTo WrapUp
            End If
            ' One slot per response; with zero responses ReDim (-1) leaves an empty array, the
            ' loop never runs, and the result stays False.
            ReDim pOutResultsAR(pResponseMsgSet.ResponseList.Count - 1)
            For i = 0 To pResponseMsgSet.ResponseList.Count - 1
                Response = pResponseMsgSet.ResponseList.GetAt(i)
                responseCode = Response.StatusCode
                responseMsg = Response.StatusMessage
                responseSeverity = Response.StatusSeverity
                responseType = Response.Type.GetAsString

                ' For example, a failed add would yield a line like
                ' "3120<tab>message<tab>Error<tab>DataExtAddRs".
                pOutResultsAR(i) = responseCode & vbTab & responseMsg & vbTab & responseSeverity & vbTab & responseType

                Msg = pID & " Message from QuickBooks" & Common.NL & "Status: Code = " & responseCode & ", Message = " & responseMsg & _
                    ", Severity = " & responseSeverity & Common.NL & "Rec#=" & CStr(InCntWorkingOn)
                ResponseList3 = Response.Detail

                ' Status 530 is passed over as an error already reported and still counts as
                ' success below.
                If responseCode = 530 Then

                ElseIf responseCode <> 0 AndAlso responseSeverity <> "Info" Then 'OK

                    ' The first real error ends the loop, so later responses are not examined and
                    ' their pOutResultsAR slots stay Nothing.
                    pOutReason = Msg
                    qbDoRequest = False
                    Call fnDebug(Msg)
                    Call fnDebug("ResponseXML " & pResponseMsgSet.ToXMLString)
                    Call fnDebug("RequestXML " & RequestMsgSetX.ToXMLString)

                    If pReportErr Then
                        Call fnDebug("QB Do Request Exiting with err reported " & qbDoRequest)
                        GoTo WrapUp
                    Else
                        GoTo WrapUp
                    End If
                End If
                'No errors so parse to ID's
                qbDoRequest = True
                ' The IDs are cleared for every response and not filled in again, so the out ID
                ' parameters come back empty.
                TxnId = ""
                ListId = ""
                EditSequence = ""
                On Error Resume Next
                On Error GoTo Err1
            Next i
            pOutTxnID = TxnId
            pOutListID = ListId
            pOutEditSequence = EditSequence

        End If            'not skipspl

' Every exit path, including those from the error handler, runs the same logging and response
' hand-back.
WrapUp:

        GoTo ExitWithSuccess 'skip checking and send back to caller for processing

ExitWithSuccess:
        If qbDoRequest = True Then
            If Not pResponseMsgSet Is Nothing Then
                Call fnDebug("Response XML=" & Common.NL & pResponseMsgSet.ToXMLString(), 7, True)
            End If
        End If
        If pResponseMsgSetX Is Nothing Then ResponseMsgSet = pResponseMsgSet
        Call fnDebug("QB Do Request Exit " & qbDoRequest & " " & pOutReason & ", SkipSPls=" & SkipSPLs)
        Exit Function

' Handles runtime and COM errors raised anywhere above; pOutReason gets the error text and the XML
' of both sets is logged when available.
Err1:
        Ern = Err.Number
        Erd = Err.Description

        Msg = "qb Do Request err=" & Ern & " " & Erd & Common.NL & "XML=" & pXML
        pOutReason = Msg
        Call fnDebug(Msg)
        If RequestMsgSetX Is Nothing Then
            Call fnDebug("Request msg set is nothing)")
        Else
            Call fnDebug(RequestMsgSetX.ToXMLString())
        End If
        If pResponseMsgSet Is Nothing Then
            Call fnDebug("Response msg set is nothing)")
        Else
            Call fnDebug(pResponseMsgSet.ToXMLString())
        End If

        ' &H80040300 resumes at the statement after the failure, &H80040307 goes straight to
        ' WrapUp keeping the current result, and all other errors get a friendlier message and a
        ' Yes/No/Cancel prompt.
        If Ern = &H80040300 Then 'been dealt with
            Resume Next
        ElseIf Ern = &H80040307 Then
            Resume WrapUp
        ElseIf Ern = qbErrXML AndAlso InStr(Erd, "found an error when parsing the provided XML text stream.") > 0 Then
            Msg = "The Transasctions is missing some required fields usually a name of an entity or account " & Common.NL & Common.NL & Msg
        Else
            Msg = "There was something wrong with this transaction, row=" & Common.Row & Common.NL & Common.NL & Msg
        End If
        pOutReason = Msg
        Call DoErrorsNoReturn(Msg, ErrorC & vbTab & Common.Row & vbTab & vbTab & Msg, "YES to continue, NO to terminate, Cancel to abort", 3, 7, False, False, True, 1, True, Nothing)

        ' Stop breaks into the debugger; setting DebugChoice there picks Resume (retry the failing
        ' line), Return False, or Resume Next.
        If MyTesting Then
            Dim DebugChoice As Integer = 0
            Stop
            Select Case DebugChoice
                Case 0
                    Resume
                Case 1
                    Return False
                Case 2
                    Resume Next
            End Select
        End If

        Resume WrapUp

    End Function


#Region "dataext"


    ''' <summary>
    ''' Writes one data-extension value onto a transaction, or onto one of its lines when pLineTxnID
    ''' is given. Empty pData returns False with nothing sent. With pDoNow False the request is only
    ''' appended and True is returned, so several adds can share one set when pClear is False and be
    ''' sent later.
    ''' </summary>
    Public Function DataExtAddTxnSub(ByRef pField As String, ByRef pData As String, ByRef pTxnID As String, Optional ByRef pLineTxnID As String = "", Optional ByRef pTxnType As Object = ENTxnDataExtType.tdetInvoice, Optional ByRef pOwner As String = "0", Optional ByRef pDoModIfFails As Boolean = False, Optional ByVal pReportErr As Boolean = True, Optional ByRef pOutInRequestMsgSet As IMsgSetRequest = Nothing, Optional ByVal pClear As Boolean = True, Optional ByVal pDoNow As Boolean = True, Optional ByVal pDoOnly As Boolean = False, Optional ByRef pOutReason As String = "") As Boolean


        Dim TKNDoCnt As Integer = 0
        Dim myReq As String = ""
        Dim IDDoing As String = ""
        Dim subDoing As String = ""
        Dim i As Integer = Nothing
        RetB = 0
        pOutReason = ""
        On Error GoTo ErrLabel

        If Len(pData) = 0 Then
            Exit Function
        End If

        Dim Emp As IDataExtAdd
        Call QBOpen("", "", True, False, False, True, False, "")
        ' A new request set is created when clearing is asked for or none was passed in; otherwise
        ' the add is appended to the caller's set.
        If pClear = True OrElse pOutInRequestMsgSet Is Nothing Then
            pOutInRequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            If intLogVerbosity >= eLogVerbosity.Debug Then
                Call fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin))
            End If

            pOutInRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue           'If an error, tell it to continue
        End If

        Emp = pOutInRequestMsgSet.AppendDataExtAddRq
        Emp.OwnerID.SetValue(pOwner)

        Emp.DataExtName.SetValue(pField)
        Emp.ORListTxnWithMacro.TxnDataExtWithMacro.TxnID.SetValue(pTxnID)

        Emp.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(pTxnType)
        If Len(pLineTxnID) > 0 Then
            Emp.ORListTxnWithMacro.TxnDataExtWithMacro.TxnLineID.SetValue(pLineTxnID)
        End If

        ' Values longer than DataExtMaxLen are cut to that length.
        Emp.DataExtValue.SetValue(Left(pData, DataExtMaxLen))

        Dim DoModPost As Boolean

        ' DoModPost goes to qbDoRequest as pReportErr and is True only when both pDoModIfFails and
        ' pReportErr are True.
        DoModPost = False
        If pDoModIfFails = True Then
            DoModPost = True
        End If

        If pReportErr = False Then
            DoModPost = False
        End If
        If pDoNow = False Then
            DataExtAddTxnSub = True
            Exit Function
        End If
DoPostAgain:
        If qbDoRequest("Data Ext Add txn fld=" & pField, , pOutInRequestMsgSet, ResponseMsgSetX, , DoModPost, , , , , , , , , pOutReason) = False Then
            ' Status 3175 is retried after 2-second waits while the count is under 7: failures one
            ' to six each retry, so there are at most seven automatic attempts and twelve seconds
            ' of waiting.
            TKNDoCnt = TKNDoCnt + 1
            If pOutReason.Contains("Status: Code = 3175") AndAlso TKNDoCnt < 7 Then 'Set in use
                Call fnDebug("Data Ext Add Txn Sub Retry due to Lock " & i & " " & IDDoing)
                System.Threading.Thread.Sleep(2000)
                GoTo DoPostAgain
            End If
            If pOutReason.Contains("Status: Code = 3175") Then
                'Probably have no control over the record
                Msg = "QB Message: " & pOutReason
                ' Once automatic retries are used up, the user is asked; RetB 6 is the Yes answer
                ' and sends the request again, and any later 3175 comes straight back to this
                ' prompt because the count stays at 7 or more.
                Call DoErrorsNoReturnCancelStop(Msg, ErrorC, "Hit YES to retry, No to Continue, Cancel to ABORT import", 3, -5, False, False, True, 1, False, Nothing)
                If RetB = 6 Then
                    GoTo DoPostAgain
                End If
            End If

            ' RetB = eRetB.Canceled is abort and returns False.
            If RetB = eRetB.Canceled Then Exit Function   'ABORT

            ' On status 3120 with pDoModIfFails set, DataExtModTxnSub is called with the same
            ' field, data and IDs, and its result becomes this function's result; otherwise a
            ' failure returns False.
            If pDoModIfFails AndAlso pOutReason.Contains("Status: Code = 3120") Then
                DataExtAddTxnSub = DataExtModTxnSub(pField, pData, pTxnID, pLineTxnID, pTxnType, pOwner, False, pReportErr, Nothing, True, True, False, pOutReason)
            End If
        Else
            DataExtAddTxnSub = True
        End If

L0:
        Exit Function

' Any runtime error lands here; qbErrNotInVer returns False quietly, and other errors are shown
' through DoErrorsNoReturn before leaving through L0.
ErrLabel:
        Ern = Err.Number
        Erd = Err.Description

        pOutReason = "Data Ext Add Txn Sub err " & Ern & " " & Erd
        If MyTesting Then
            Dim DebugChoice As Integer
            ' DebugChoice is 0 unless changed in the debugger, which selects Resume and re-runs
            ' the failing line.
            Select Case DebugChoice
                Case 0
                    Resume
                Case 1
                    Return False
                Case 2
                    Resume Next
            End Select
        End If

        Call fnDebug(pOutReason)
        If Ern = qbErrNotInVer Then 'not a valid Data Type for the query (all results)
            DataExtAddTxnSub = False
            Resume L0
        End If
        Call DoErrorsNoReturn(pOutReason, ErrorC & vbTab & vbTab & vbTab & vbTab & pOutReason, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
        Resume L0

    End Function
#End Region

End Module
End Namespace
