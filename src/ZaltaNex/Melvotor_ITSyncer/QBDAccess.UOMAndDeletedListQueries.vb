' Queries the QuickBooks Desktop company through the QBFC16 SDK for unit-of-measure sets and for
' deleted list records, and turns each response into the program's own record lists. Both
' functions open the session with QBOpen when QBOpened is false and build a message set holding
' one request with continue-on-error. They send it with DoRequests and check the status code: 1
' means no data, and any other code above 1 except 530 is raised into the function's error
' handler, which logs the request and response XML and jumps to a common exit. UOMQuerySub passes
' the returned sets to PopulateCISMUOMData, while DeletedListQuerySub builds DeletedRecordFromQB
' items itself.
Imports Interop

Namespace ZaltaNex.Melvotor_ITSyncer
    Partial Module QBDAccess

        ''' <summary>
        ''' Category label passed to ErrorLogHandling.DoErrorsNoReturnStd when the deleted-list
        ''' query fails.
        ''' </summary>
        Private Const ErrorC As String = "ERROR"

        Public Function UOMQuerySub(ByRef pUOMSetFromQBLO As List(Of RALRIREN.UOMSetFromQB), ByRef pUOMUnitFromQBLO As List(Of RALRIREN.UOMUnitFromQB), Optional ByRef pName As String = "", Optional ByRef pListID As String = "", Optional ByRef UOMCollection As Collection = Nothing, Optional pFromModDateTime As Date = #12:00:00 AM#, Optional pToModDateTime As Date = #12:00:00 AM#, Optional pActive As QBFC16.ENActiveStatus = QBFC16.ENActiveStatus.asAll, Optional ByRef pOutReason As String = "") As Boolean
            Dim i As Integer
            Dim FromModDate As String = ""
            Dim ToModDate As String = ""
            Dim MyTimeSpan As String = ""
            On Error GoTo sowErr
            Dim RequestMsgSet As QBFC16.IMsgSetRequest
            Dim ResponseMsgSet As QBFC16.IMsgSetResponse
            Dim myIDSet As String
            Common.fnDebug("UOM Query Sub Entered - NOT using iteration " & pName & ", " & pListID & " Mod From=" & pFromModDateTime & " Mod to=" & pToModDateTime, 5, False, True, False, False, False, False, 3000000)

            ' Records the current method in shared Common state so later log and error output can
            ' name where it happened.
            Common.WhereAt = "UOMQuerySub"

            ' Opens the company file only on first use; later calls reuse the session tracked by
            ' QBOpened.
            If QBOpened = False Then QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")

            ' The request is built for the country and SDK major and minor version held in shared
            ' state, so it must match what the open session supports.
            RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then Common.fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
            ' With continue-on-error, a failed request comes back as a status code in the response
            ' rather than stopping the batch, which is why the status is checked by hand below.
            RequestMsgSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue
            RequestMsgSet.ClearRequests()

            Dim UOMSetQueryRq As QBFC16.IUnitOfMeasureSetQuery
            UOMSetQueryRq = RequestMsgSet.AppendUnitOfMeasureSetQueryRq

            Dim qbStatusCode As Integer
            Dim qbStatusMessage As String = ""
            Dim qbStatusSeverity As String = ""

            Dim combinedStatusNameID(0 To i + 20) As String 'For sorting
            Dim combinedStatusNameQBID(0 To i + 20) As String 'For sorting

            ' A ListID or name overrides the active and date filters. When both are given, the
            ' ListID wins and the name is ignored.
            If pListID <> "" OrElse pName <> "" Then 'criteria specified for query we use this instead of modified date.
                If pListID = "" Then
                    Call QBAddVal(UOMSetQueryRq.FullNameList, pName, False)
                Else
                    Call QBAddVal(UOMSetQueryRq.ListIDList, pListID, False)
                End If
            Else
                ' Only positive enum values are sent; anything else leaves the SDK's default
                ' active filter in place.
                If pActive > 0 Then UOMSetQueryRq.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
                ' A Date compared with Nothing equals the default #12:00:00 AM#, so leaving a
                ' bound at its default sends no filter for it.
                If Not pFromModDateTime = Nothing OrElse Not pToModDateTime = Nothing Then
                    If Not pFromModDateTime = Nothing Then
                        ' Converting a Date to a string in VB drops the time when it is exactly
                        ' midnight, so the space test makes myHasTime False for midnight values
                        ' and True otherwise.
                        FromModDate = pFromModDateTime
                        Dim myHasTime As Boolean = FromModDate.Contains(" ")
                        ' datetime type set (value, hastime)

                        UOMSetQueryRq.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, myHasTime)
                    End If
                    If Not pToModDateTime = Nothing Then
                        ' The same string variable is reused to work out the time flag for the
                        ' upper bound.
                        FromModDate = pToModDateTime
                        Dim myHasTime As Boolean = FromModDate.Contains(" ")
                        ' datetime type set (value, hastime)

                        UOMSetQueryRq.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, myHasTime)
                    End If
                End If
            End If

            ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
            ' Only one query was appended, so the first response is the only one read. Response
            ' and Msg are not declared here and are shared with the rest of the module.
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            qbStatusCode = Response.StatusCode
            qbStatusMessage = Response.StatusMessage
            qbStatusSeverity = Response.StatusSeverity
            Msg = "UOM Query Status: Code = " & qbStatusCode & ", Message = " & qbStatusMessage & ", Severity = " & qbStatusSeverity & vbCrLf

            ' Defaults to True, so every branch that does not fail reports success, even when no
            ' sets come back.
            UOMQuerySub = True
            ' Read before the status is checked, so the exit log can report a count on every path.
            ' It is Nothing when the response carries no detail.
            Dim UOMSetRetList As QBFC16.IUnitOfMeasureSetRetList = Response.Detail
            If qbStatusCode = 1 Then 'No Records
                UOMQuerySub = True
            ElseIf qbStatusMessage.Contains("feature is not enabled or not available") Then 'MULTIPLE UOM NOT ACTIVE
                UOMQuerySub = True
            Else
                ' Code 530 falls through to parsing like a success. Err.Raise jumps to sowErr, so
                ' pOutReason and the False result must be set first.
                If qbStatusCode > 1 And qbStatusCode <> 530 Then 'An error occurred
                    pOutReason = qbStatusCode & " " & qbStatusMessage
                    UOMQuerySub = False
                    Err.Raise(qbStatusCode, "UOMQuerySub", qbStatusMessage)
                End If
                If Not UOMSetRetList Is Nothing Then
                    ' PopulateCISMUOMData fills the set and unit lists that the caller passed by
                    ' reference and reports failure through pOutReason.
                    If Not PopulateCISMUOMData(UOMSetRetList, pUOMSetFromQBLO, pUOMUnitFromQBLO, pOutReason) Then
                        If pOutReason <> " " Then Common.fnDebug("Creating pUOMFromQBLO from UOMRetList failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        UOMQuerySub = False
                        ' A cancel skips the end-of-sub log and goes straight to the exit log.
                        If Common.RetB = eRetB.Canceled Then GoTo sowErrX
                    Else
                        UOMQuerySub = True
                    End If
                End If
                Common.fnDebug("UOM Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
            End If
sowErrX:
            ' Logs how many sets the response held, or " None " when there was no detail to read.
            If Not UOMSetRetList Is Nothing Then myIDSet = " Count=" & UOMSetRetList.Count Else myIDSet = " None "

            Common.fnDebug("UOM Query Sub Exit " & myIDSet, 5, False, True, False, False, False, False, 3000000)
            Exit Function
' The function returns whatever value was last assigned before the error. That is False when
' raised by the status check or before the default was set, and otherwise the value the earlier
' branch assigned.
sowErr:
            Common.Ern = Err.Number
            Common.Erd = Err.Description

            Msg = "UOM Query Sub  err=" & Common.Ern & " " & Common.Erd

            Common.fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)

            ' Dumps the full request and response XML so a failing query can be replayed or
            ' inspected from the log.
            If Not RequestMsgSet Is Nothing Then
                Common.fnDebug(RequestMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If
            If Not ResponseMsgSet Is Nothing Then
                Common.fnDebug(ResponseMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If
            ' Clears the error and runs the normal exit log.
            Resume sowErrX

        End Function

        ''' <summary>
        ''' Only types in the fixed list below are requested. Found records are appended to
        ''' pDeletedRecordsFromQBLO and counted in pOutNdx, and the filter bounds are taken from
        ''' separate date and time strings.
        ''' </summary>
        Public Function DeletedListQuerySub(Optional ByVal pTypeAR() As QBFC16.ENListDelType = Nothing, Optional ByRef pOutFNAR() As String = Nothing, Optional ByRef pOutTypeAR() As QBFC16.ENListDelType = Nothing, Optional ByRef pOutTypeStrAR() As String = Nothing, Optional ByRef pOutIDAR() As String = Nothing, Optional ByRef pOutTimeCreatedAR() As DateTime = Nothing, Optional ByRef pOutTimeDeletedAR() As DateTime = Nothing, Optional ByRef pOutNdx As Integer = 0, Optional ByRef pOutReason As String = "", Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional pToModDate As String = "", Optional pToModTime As String = "", Optional ByRef pDeletedRecordsFromQBLO As List(Of RALRIREN.DeletedRecordFromQB) = Nothing) As Boolean
            Dim Cntr As Integer
            Dim j As Integer
            Dim d1 As Date
            Dim d2 As Date
            Dim TempStr As String = ""
            Dim tmpDateStart As String
            Dim tmpDateEnd As String
            Dim DateAdj As Boolean
            ' Counts only this call's records for the exit log, while pOutNdx keeps adding to
            ' whatever value the caller passed in.
            Dim DeletedCount As Integer = 0
            Common.WhereAt = "ListDeletedQuerySub"

            On Error GoTo sldqErr
            Dim RequestMsgSet As QBFC16.IMsgSetRequest
            Dim ResponseMsgSet As QBFC16.IMsgSetResponse
            Dim Response As QBFC16.IResponse
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then Common.fnDebug("Deleted List Query Sub entry ", 5, False, True, False, False, False, False, 3000000)


            ' Cleared so that a reason left over from an earlier call is not mistaken for a new
            ' failure.
            pOutReason = ""
            Dim ListDeletedRetList As QBFC16.IListDeletedRet = Nothing


            Dim DeletedItemColl As New Collection

            If QBOpened = False Then QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")

            RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then Common.fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)

            RequestMsgSet.ClearRequests()

            ' Set after ClearRequests, so the continue-on-error setting stays on the request that
            ' is sent.
            RequestMsgSet.Attributes.OnError = QBFC16.ENRqOnError.roeContinue
            Dim ListDeletedQueryRq As QBFC16.IListDeletedQuery
            ListDeletedQueryRq = RequestMsgSet.AppendListDeletedQueryRq


            'Note: (ListDelType Enumeration)
            'You receive new list objects when added.
            'You delete the objects ONLY in the following: names, other names, credit cards, classes, customers,
            'employees, items, price levels, sales reps, sales tax codes, vehicles, and IncomeAccounts (through QBFC).
            'In these cases, a list deleted object will be added to that list to reflect the change.
            'If you incorrectly configured your QuickBooks preferences (on the Edit menu click Preferences,
            'click Accounting, and then click Company preferences), you cannot change the @setting of a list and
            'therefore you do not receive a list deleted object for that type.
            'For example, if you incorrectly configure the Unit of Measure @Setting, the Unit of Measure is not deleted
            'and no list deleted object will be generated.
            'However, unit of measures sets are listed in this enum.
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtStandardTerms)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtDateDrivenTerms)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtCustomer)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemDiscount)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemGroup)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemInventory)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemInventoryAssembly)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemNonInventory)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemOtherCharge)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemPayment)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemSalesTax)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemSalesTaxGroup)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemService)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtItemSubtotal)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtPriceLevel)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtSalesRep)
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtShipMethod)
            ' Last of the 18 fixed deleted-list types; the types requested never change between
            ' calls.
            ListDeletedQueryRq.ListDelTypeList.Add(QBFC16.ENListDelType.ldtUnitOfMeasureSet)

            If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then 'DeletedDateRangeFilter uses date/time but no hours or minutes, so leaving off time will include the entire day
                If IsDate(pFromModDate) Then
                    d1 = pFromModDate
                    ' True only for a date-only input with no separate time. A value containing
                    ' "T" or a space already carries a time, and any non-empty pFromModTime forces
                    ' False at once.
                    DateAdj = ((pFromModTime = "") AndAlso ((Not pFromModDate.Contains("T")) AndAlso (Not pFromModDate.Contains(" "))))
                    If (pFromModTime <> "") Then
                        If (pFromModDate <> "") Then
                            ' Date and time are joined with a space and parsed together. If the
                            ' join does not parse, d1 stays date-only, yet the flag remains False
                            ' because a time string was supplied.
                            TempStr = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(TempStr) Then
                                d1 = TempStr
                                DateAdj = False
                            End If
                        End If
                    End If
                    ' The flag worked out above is passed as SetValue's second argument, which
                    ' tells the SDK whether the bound carries a time.
                    ListDeletedQueryRq.DeletedDateRangeFilter.FromDeletedDate.SetValue(d1, DateAdj)

                End If

                If IsDate(pToModDate) Then
                    d2 = pToModDate
                    ' Same rule as the lower bound: True only when pToModDate is a bare date and
                    ' pToModTime is empty.
                    DateAdj = ((pToModTime = "") AndAlso ((Not pToModDate.Contains("T")) AndAlso (Not pToModDate.Contains(" "))))
                    If pToModTime <> "" Then
                        TempStr = Trim(pToModDate & " " & pToModTime)
                        If IsDate(TempStr) Then
                            d2 = TempStr
                            DateAdj = False
                        End If
                    End If
                    ' The upper bound is set on its own, so either side of the range may be left
                    ' open.
                    ListDeletedQueryRq.DeletedDateRangeFilter.ToDeletedDate.SetValue(d2, DateAdj)
                End If

            End If

            ' Initializing the Response List to hold list of responses from QuickBooks which would have one response for each
            ' request added to the Request Message Set.

            tmpDateStart = ""
            tmpDateEnd = ""

            ' Sends the single query; with continue-on-error, a failure shows up in the response's
            ' status rather than stopping the call.
            ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

            For Cntr = 0 To ResponseMsgSet.ResponseList.Count - 1
                Response = ResponseMsgSet.ResponseList.GetAt(Cntr)
                ' A stop request clears bStopIgnore, marks the run canceled and leaves through the
                ' normal exit without reading further.
                If MelvotorITSync.bStop Then bStopIgnore = False : Common.RetB = eRetB.Canceled : GoTo sldqExit

                ' Only one request is appended, so index 0 is the same response the loop has just
                ' fetched.
                Response = ResponseMsgSet.ResponseList.GetAt(0)
                Dim qbStatusCode As Integer = Response.StatusCode
                Dim qbStatusMessage As String = Response.StatusMessage
                Dim qbStatusSeverity As String = Response.StatusSeverity
                Msg = "Deleted List Query Status: Code = " & qbStatusCode & ", Message = " & qbStatusMessage & ", Severity = " & qbStatusSeverity & vbCrLf
                ' Status 1 means no deleted records matched. The function returns True and skips
                ' the pOutNdx test.
                If qbStatusCode = 1 Then
                    DeletedListQuerySub = True : GoTo sldqExit


                ElseIf qbStatusCode > 1 And qbStatusCode <> 530 Then  ' : 'An error occurred
                    ' Jumps to sldqErr. Unless the code is qbErrNotInVer, that path logs, prompts
                    ' and returns the value already set, which is False by default.
                    Err.Raise(qbStatusCode, "DeletedListQuerySub", qbStatusMessage)
                End If


                ' Only status 0 is parsed, so a 530 response adds no records.
                If Response.StatusCode = 0 Then
                    Dim DeletedRetList As QBFC16.IListDeletedRetList = Response.Detail
                    j = DeletedRetList.Count
                    For j = 0 To DeletedRetList.Count - 1
                        Dim ListDeletedRet As QBFC16.IListDeletedRet
                        ListDeletedRet = DeletedRetList.GetAt(j)
                        Dim MyDeletedRecordFromQB As New RALRIREN.DeletedRecordFromQB
                        ' Each record is tagged with the current company so records from different
                        ' company files can be told apart.
                        MyDeletedRecordFromQB.CompanyID = MelvotorITSync.MyCompanyId
                        MyDeletedRecordFromQB.DeletedDT = ListDeletedRet.TimeDeleted.GetValue
                        ' This runs after &quot; is turned into a quote and decodes twice, so an
                        ' entity encoded twice comes out as its plain character. For example,
                        ' &amp;amp; becomes &amp; and then &.
                        MyDeletedRecordFromQB.QBID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(ListDeletedRet.ListID.GetValue.ToString.Replace("&quot;", """")))
                        ' Every "Item" is removed from the type name, so a value such as
                        ' ItemService becomes Service, and &quot; is turned back into a quote
                        ' before HTML decoding.
                        MyDeletedRecordFromQB.WhatIsBeingDeleted = System.Web.HttpUtility.HtmlDecode(ListDeletedRet.ListDelType.GetAsString.Replace("Item", "").Replace("&quot;", """"))

                        pOutNdx += 1


                        DeletedCount += 1
                        ' Callers must pass a list; with the default Nothing this Add fails and
                        ' the error handler runs.
                        pDeletedRecordsFromQBLO.Add(MyDeletedRecordFromQB)
                    Next
                End If


            Next
            ' True when pOutNdx is above zero, so a caller that passes a non-zero pOutNdx gets
            ' True even when this call finds nothing.
            DeletedListQuerySub = ((pOutNdx) > 0)
sldqExit:
            ' Logged on every exit, including cancel, the no-records status and recovered errors.
            If Common.intLogVerbosity >= eLogVerbosity.Debug Then Common.fnDebug("Deleted List Query Sub Exit=" & DeletedListQuerySub & " " & pOutReason & " count=" & DeletedCount, 5, False, True, False, False, False, False, 3000000)
            Exit Function
sldqErr:
            Common.Ern = Err.Number
            Common.Erd = Err.Description
            Msg = "Deleted List Query Sub Err=" & Common.Ern & " " & Common.Erd
            ' In testing, any error other than qbErrNotInVer breaks into the debugger and then
            ' retries the same statement.
            If Common.MyTesting Then
                Select Case Common.Ern
                    Case qbErrNotInVer
                        Resume Next
                    Case Else
                        Stop : Resume
                End Select
            Else
                Select Case Common.Ern
                    Case qbErrNotInVer
                        ' qbErrNotInVer carries on with the statement after the one that failed,
                        ' with no prompt or logging.
                        Resume Next
                End Select
            End If

            If Not RequestMsgSet Is Nothing Then
                Common.fnDebug(RequestMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If
            If Not ResponseMsgSet Is Nothing Then
                Common.fnDebug(ResponseMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                Common.fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If

            ' The caller receives the raw error text, while the prompt below gets a prefixed
            ' version.
            pOutReason = Msg

            Msg = "Unable to complete Deleted List Query " & Common.NL & Msg
            ' Shows the error with a Yes, No or Cancel choice whose outcome this method does not
            ' read.
            ErrorLogHandling.DoErrorsNoReturnStd(Msg, ErrorC, "Hit YES to continue, NO to terminate, Cancel to STOP process", 3, 7, False, False, True, 1, True, Nothing)
            ' Resumes at the exit, so the function returns whatever result was set before the
            ' error.
            Resume sldqExit

        End Function


    End Module
End Namespace
