' Uploads four kinds of list data to the server through client, in batches: customers with their
' notes, contacts, custom fields and ship-to addresses; items with custom fields and lines;
' inventory sites; and item sites. Each function fills fresh lists through a QBDAccess query and
' sends any non-empty list to the matching client Update…FromQB2RALRIREN call. A reply of
' "success", in any letter case, counts as accepted. Customers, items and item sites repeat this
' in a loop guarded by MaxRecsLoops, which each query call receives; inventory sites make one
' pass. All four share module state: gblSyncType picks full or modified-since queries where it is
' read, bStop cancels between batches, SyncIDUploadAR holds each entity's sync id (reported once
' through client.UpdateSyncStatus, then zeroed), and WhereAt names the running function until
' Finally clears it.
Namespace ZaltaNex.Melvotor_ITSyncer
    Partial Module UploadsSub
        ''' <summary>
        ''' Uploads customers batch by batch; pFromModDate limits the query to customers modified
        ''' since that value whenever gblSyncType is not "F". Returns True only if every uploaded
        ''' batch was accepted. It returns False on a query stop, an exception or a user cancel, and
        ''' pOutReason returns the reason text.
        ''' </summary>
        Private Function DoUploadCustomersSub(Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
            ' Starts True so a run that finds nothing to upload succeeds; each uploaded batch
            ' overwrites it, but the value returned after a normal loop end comes from
            ' bUploadFailed.
            Dim bRet As Boolean = True
            ' Holds only the latest batch's reply from client, so the failure text built after the
            ' loop quotes the most recent reply, not necessarily the rejected one.
            Dim retS As String = ""
            Dim pStr As String, sAr() As String, sItems As String, Sql1 As String, sFiltersPassedIn As String
            Dim bFound As Boolean, sPass As String
            Dim sFr As String, sTo As String, iLoopCnt As Integer, sMsg As String, varData As Object
            Dim iCnt As Integer, iCnt2 As Integer, MsgA() As String, MaxRecsLoops As Integer = 0, bAll As Boolean, bNoSyncReqd As Boolean
            Dim tCustomerList As List(Of ZaltaNex.RALRIREN.CustomerFromQB)
            ' These lists are declared in lower case but used below in mixed case; VB names ignore
            ' case, so both spellings are the same variables.
            Dim tcustomercustomfieldlist As List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB)
            Dim tcustomernotelist As List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB)
            Dim tcustomercontactlist As List(Of ZaltaNex.RALRIREN.CustomerContactFromQB)
            Dim tcustomershiptoaddresslist As List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB)
            Dim sDataSource As String = ""
            Dim tBuiltParts As Collection
            Dim bHaveTimeFrom As Boolean, bHaveTimeTo As Boolean, bHaveBothTimes As Boolean
            Dim tEnumList As String()
            Dim tOwnerIDList As String()
            Dim tFullNameList As String()
            Dim tTagNameList As String()
            Dim iLoopCnt2 As Integer
            Dim sVal As String
            Dim tBuiltCUSTOMFIELDPartsList As Collection
            Dim sCustomFieldName As String
            Dim wrapper As Interop.QBFC16.IMsgSetRequest
            Dim response As Interop.QBFC16.ICustomerRet
            Dim sCustomField As String
            Dim sDetail As String
            Dim sInfo As String
            Dim tListIA As List(Of String)
            Dim tListIB As List(Of String)
            Dim iCntI As Integer
            Dim sQBP As String
            Dim tBuilt As Collection
            Dim sNamesInfo As String
            Dim sLineInfo As String
            Dim sAddressInfo As String
            Dim sContactInfo As String
            Dim sCustomFieldInfo As String
            Dim tstrArray As String()
            Dim sLineFullName As String
            Dim sLine As String
            Dim tModDate As String
            Dim tCreateDate As String
            Dim tModTime As String
            Dim tCreateTime As String
            Dim bStartOnSingleCustomerCntkey As Boolean = False
            Dim tSalesTermName As String
            Dim dCustomerCreditLimit As Decimal
            Dim dCustomerJobCreditLimit As Decimal
            Dim bAccountActive As Boolean
            Dim bJobActive As Boolean
            Dim iSLoopCnt As Integer
            Dim tListS As List(Of String)
            Dim bEndOfListReached As Boolean
            Dim sLastFullNameSoFar As String
            Dim tSA As String()
            Dim iIter As Integer = 0
            ' Running total of customers sent across all batches, used for progress text and the
            ' exit log; batches of 500 and 120 give 620.
            Dim iCustomerDetailCntr As Integer = 0
            ' Filled only when the loop ends normally, so the early GoTo exits add nothing to
            ' pOutReason in Finally.
            Dim pInfo As String = ""
            Dim sSp As String
            Dim sFromModDateE As String, sToModDateE As String, sFromCreateDateE As String, sToCreateDateE As String
            Dim bAllFieldsE As Boolean, iIterationMaxE As Integer, iIAddedE As Integer, bInactiveBothE As Boolean, bDoPrintE As Boolean
            Dim sDetailE As String, sInfoE As String
            ' Sticky failure flag: once any batch is rejected it stays True, so one rejected batch
            ' makes the whole call return False even if later batches are accepted.
            Dim bUploadFailed As Boolean = False
            ' Shared marker of the running upload; every exit path reaches the Finally block that
            ' clears it.
            WhereAt = "DoUploadCustomersSub"
            Try
                ' The loop runs until MaxRecsLoops is zero or below. Inside the loop only the
                ' query call receives it, so apart from the GoTo exits on query stop or user
                ' cancel, the query call is what ends the loop.
                MaxRecsLoops = 9999
                Do Until MaxRecsLoops <= 0
                    ' All five lists are recreated each pass so a batch uploads only the rows the
                    ' query adds this time, never rows already sent.
                    tCustomerList = New List(Of ZaltaNex.RALRIREN.CustomerFromQB)
                    tCustomerCustomFieldList = New List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB)
                    tCustomerNoteList = New List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB)
                    tCustomerContactList = New List(Of ZaltaNex.RALRIREN.CustomerContactFromQB)
                    tCustomerShipToAddressList = New List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB)
                    ' "F" queries with every date filter empty; any other sync type passes
                    ' pFromModDate as the from-modified date so only changed customers come back.
                    If gblSyncType = "F" Then
                        ' Every argument is reset before each call, so nothing the query writes
                        ' into them on one pass carries into the next.
                        sFiltersPassedIn = ""
                        iLoopCnt2 = 2
                        tBuilt = Nothing
                        tFullNameList = Nothing
                        tOwnerIDList = Nothing
                        tTagNameList = Nothing
                        sNamesInfo = ""
                        sLineInfo = ""
                        sFromModDateE = ""
                        sToModDateE = ""
                        sFromCreateDateE = ""
                        sToCreateDateE = ""
                        bAllFieldsE = True
                        iIterationMaxE = IterationMax
                        iIAddedE = 0
                        bInactiveBothE = False
                        bDoPrintE = False
                        response = Nothing
                        sDetailE = ""
                        sInfoE = ""
                        ' A False result is handled below as the query stopping; pOutReason, as
                        ' the query leaves it, decides whether that is reported as a cancel or an
                        ' error.
                        bNoSyncReqd = QBDAccess.CustomerQuerySub(tCustomerList, tCustomerNoteList, tCustomerContactList, tCustomerCustomFieldList, tCustomerShipToAddressList, sFiltersPassedIn, iLoopCnt2, tBuilt, tFullNameList, tOwnerIDList, tTagNameList, sNamesInfo, sLineInfo, sFromModDateE, sToModDateE, sFromCreateDateE, sToCreateDateE, bAllFieldsE, iIterationMaxE, iIAddedE, bInactiveBothE, bDoPrintE, response, sDetailE, sInfoE, sDataSource, MaxRecsLoops, True, pOutReason)
                    Else
                        sFiltersPassedIn = ""
                        iLoopCnt2 = 2
                        tBuilt = Nothing
                        tTagNameList = Nothing
                        tOwnerIDList = Nothing
                        tFullNameList = Nothing
                        sNamesInfo = ""
                        sLineInfo = ""
                        ' The only argument that differs from the full-sync call: the
                        ' from-modified date comes from the caller.
                        sFromModDateE = pFromModDate
                        sToModDateE = ""
                        sFromCreateDateE = ""
                        sToCreateDateE = ""
                        bAllFieldsE = True
                        iIterationMaxE = IterationMax
                        iIAddedE = 0
                        bInactiveBothE = False
                        bDoPrintE = False
                        response = Nothing
                        sInfoE = ""
                        sDetailE = ""
                        ' The three name lists and the info/detail strings are passed in a
                        ' different order than in the full-sync call; all are Nothing or empty at
                        ' this point, so the values received are the same.
                        bNoSyncReqd = QBDAccess.CustomerQuerySub(tCustomerList, tCustomerNoteList, tCustomerContactList, tCustomerCustomFieldList, tCustomerShipToAddressList, sFiltersPassedIn, iLoopCnt2, tBuilt, tTagNameList, tOwnerIDList, tFullNameList, sNamesInfo, sLineInfo, sFromModDateE, sToModDateE, sFromCreateDateE, sToCreateDateE, bAllFieldsE, iIterationMaxE, iIAddedE, bInactiveBothE, bDoPrintE, response, sInfoE, sDetailE, sDataSource, MaxRecsLoops, True, pOutReason)
                    End If
                    ' False from the query ends the upload. An empty pOutReason is reported to the
                    ' server as a user cancel; any other text is reported as an error, with that
                    ' text.
                    If Not bNoSyncReqd Then
                        If pOutReason = "" Then
                            ' Status is reported only while a sync id above zero is held; the id
                            ' is then zeroed so the same sync is not reported again.
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) = 0
                        Else
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) = 0
                        End If
                        bRet = False
                        ' Jumping out of the Try still runs the Finally block, so the exit is
                        ' logged and WhereAt cleared; pInfo stays empty on this path.
                        GoTo DoUploadCustomersSubExit
                    End If
                    ' An empty batch skips the client call, so such a pass neither uploads nor
                    ' changes bRet or the counter.
                    If tCustomerList IsNot Nothing AndAlso tCustomerList.Count > 0 Then
                        ' All five lists go up together with the current customer sync id; the
                        ' returned string is the only success signal checked.
                        retS = client.UpdateCustomersFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, tCustomerList, tCustomerContactList, tCustomerShipToAddressList, tCustomerCustomFieldList, tCustomerNoteList, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers))
                        iCustomerDetailCntr = iCustomerDetailCntr + tCustomerList.Count
                        ' Case-insensitive compare: "Success" or "SUCCESS" pass, while any other
                        ' text, including an empty reply, marks the batch as failed.
                        bRet = (retS.ToLower = "success")
                        If Not bRet Then
                            pOutReason = "ERROR: Customer Upload failed " & retS
                            ' The loop keeps going after a rejected batch; the failure is
                            ' remembered here and decides the result after the loop.
                            bUploadFailed = True
                        End If
                        ' Shows the running total across batches, not the size of this batch.
                        formMain.lblMsg.Text = "Doing Upload Customers Sync" & " - " & iCustomerDetailCntr.ToString.Trim & " uploaded so far"
                        formMain.lblMsg.Refresh()
                        ' When a single entity's full upload is running, its button caption also
                        ' shows the running total.
                        If booFullUploadSyncOfSpecificEntity Then
                            formMain.cmdDoSyncFULLCustomers.Text = "Customers (" & iCustomerDetailCntr.ToString.Trim & ")"
                            formMain.lblMsg.Refresh()
                        End If
                    End If
                    ' Processes pending window messages, so the form repaints and any change to
                    ' bStop made while handling them is seen by the check below.
                    Application.DoEvents()
                    ' Cancellation is checked only between batches; a batch already sent is not
                    ' undone.
                    If bStop Then
                        bRet = False
                        ' RetB is set to Canceled only on this path; the query-stop path above
                        ' leaves it as it was.
                        RetB = eRetB.Canceled
                        pOutReason = "Get Customers: User canceled sync"
                        If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(Eunmupc.enumUC2RALRIRENCustomers) = 0
                        GoTo DoUploadCustomersSubExit
                    End If
                Loop
                ' Reached only when the loop ends normally; Finally appends this count text to
                ' pOutReason.
                pInfo = pInfo & "Customers: " & iCustomerDetailCntr.ToString.Trim
                ' The result comes from the sticky flag, not from the last batch's bRet: a
                ' rejected first batch followed by an accepted second still gives False.
                bRet = Not bUploadFailed
                If Not bRet Then
                    ' retS here is the reply from the last uploaded batch.
                    pOutReason = "Uploaded failed " & retS
                End If
            Catch ex As Exception
                ' Any exception, whether from the query, client or UI updates, ends the whole
                ' upload with False.
                bRet = False
                ' Starts with the VB Err object's number and description. The exception's message,
                ' the inner exception and that exception's own inner message follow.
                pOutReason = "Get Customers Err=" & Err.Number & " " & Err.Description
                ' The nested Try swallows any failure while building the text, so the result and
                ' the reason built so far stand.
                Try
                    pOutReason = pOutReason & ".   Message: " & ex.Message
                    pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex99 As Exception
                End Try
            Finally
                ' Runs on every exit, including the GoTo exits and exceptions; pInfo adds the
                ' count text only after a normal loop end.
                pOutReason = pOutReason & pInfo
                sSp = " Count=" & iCustomerDetailCntr.ToString
                '''' Above may or may not be useful. Assumes all were successful, or the first was. Does NOT iterate through the result of all attempted adds/upserts.
                sMsg = "Get Customers Exit " & bRet & " " & pOutReason & sSp
                ' The debug line carries bRet, the full reason text and the count; the INFO line
                ' written next carries only the count.
                Common.fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)
                sMsg = "INFO" & vbTab & vbTab & vbTab & "Upload Customers " & " " & sSp
                ErrorLogHandling.WriteLog(sMsg, False, "", "", "", "", "", "", "Added")
                WhereAt = ""
            End Try
DoUploadCustomersSubExit:
            Return bRet
        End Function

        ''' <summary>
        ''' Items version of the customer upload: it queries items with their custom fields and
        ''' lines and uploads them batch by batch. It uses the same full/incremental choice, stop
        ''' handling, sticky failure flag and Finally logging.
        ''' </summary>
        Private Function DoUploadItemsSub(Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
            Dim bRet As Boolean = True
            Dim retS As String = ""
            Dim pStr As String, sAr() As String, sItems As String, Sql1 As String, sFiltersPassedIn As String
            Dim bFound As Boolean, sPass As String
            Dim sFr As String, sTo As String, iLoopCnt As Integer, sMsg As String, varData As Object
            Dim iCnt As Integer, iCnt2 As Integer, MsgA() As String, MaxRecsLoops As Integer = 0, bAll As Boolean, bNoSyncReqd As Boolean
            Dim tItemList As List(Of ZaltaNex.RALRIREN.ItemFromQB)
            Dim tItemcustomfieldlist As List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB)
            Dim tItemLineList As List(Of ZaltaNex.RALRIREN.ItemLineFromQB)
            Dim sDataSource As String = ""
            Dim tBuiltParts As Collection
            Dim bHaveTimeFrom As Boolean, bHaveTimeTo As Boolean, bHaveBothTimes As Boolean
            Dim tEnumList As String()
            Dim tOwnerIDList As String()
            Dim tFullNameList As String()
            Dim tTagNameList As String()
            Dim iLoopCnt2 As Integer
            Dim sVal As String
            Dim tBuiltCUSTOMFIELDPartsList As Collection
            Dim sCustomFieldName As String
            Dim wrapper As Interop.QBFC16.IMsgSetRequest
            Dim sCustomField As String
            Dim sDetail As String
            Dim sInfo As String
            Dim tListIA As List(Of String)
            Dim tListIB As List(Of String)
            Dim iCntI As Integer
            Dim sQBP As String
            Dim tBuilt As Collection
            Dim sNamesInfo As String
            Dim sLineInfo As String
            Dim sAddressInfo As String
            Dim sContactInfo As String
            Dim sCustomFieldInfo As String
            Dim tstrArray As String()
            Dim sLineFullName As String
            Dim sLine As String
            Dim tModDate As String
            Dim tCreateDate As String
            Dim tModTime As String
            Dim tCreateTime As String
            Dim sMultiPrices As String
            Dim bStartOnSingleCustomerCntkey As Boolean = False
            Dim tSalesTermName As String
            Dim dCustomerCreditLimit As Decimal
            Dim dCustomerJobCreditLimit As Decimal
            Dim bAccountActive As Boolean
            Dim bJobActive As Boolean
            Dim iSLoopCnt As Integer
            Dim tListS As List(Of String)
            Dim bEndOfListReached As Boolean
            Dim sLastFullNameSoFar As String
            Dim tSA As String()
            Dim iIter As Integer = 0
            ' Running total of items sent across batches; it feeds the progress label, the button
            ' caption and the Count in the logs.
            Dim iItemDetailCntr As Integer = 0
            Dim pInfo As String = ""
            Dim sSp As String
            Dim sFromModDateE As String, sToModDateE As String, sFromCreateDateE As String, sToCreateDateE As String
            Dim bAllFieldsE As Boolean, iIterationMaxE As Integer, iIAddedE As Integer, bInactiveBothE As Boolean, bDoPrintE As Boolean
            Dim sDetailE As String, sInfoE As String
            ' Once set, the call returns False whatever later batches do.
            Dim bUploadFailed As Boolean = False
            WhereAt = "DoUploadItemsSub"
            Try
                MaxRecsLoops = 9999
                ' Apart from the GoTo exits, only MaxRecsLoops, which each query call receives,
                ' ends this loop.
                Do Until MaxRecsLoops <= 0
                    ' Recreated each pass so every upload holds just one query batch.
                    tItemList = New List(Of ZaltaNex.RALRIREN.ItemFromQB)
                    tItemCustomFieldList = New List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB)
                    tItemLineList = New List(Of ZaltaNex.RALRIREN.ItemLineFromQB)
                    ' Full sync ("F") sends no date filters; otherwise pFromModDate bounds the
                    ' modified date.
                    If gblSyncType = "F" Then
                        sFiltersPassedIn = ""
                        iLoopCnt2 = 2
                        tBuilt = Nothing
                        tFullNameList = Nothing
                        tOwnerIDList = Nothing
                        tTagNameList = Nothing
                        sNamesInfo = ""
                        sLineInfo = ""
                        sFromModDateE = ""
                        sToModDateE = ""
                        sFromCreateDateE = ""
                        sToCreateDateE = ""
                        bAllFieldsE = True
                        iIterationMaxE = IterationMax
                        iIAddedE = 0
                        bInactiveBothE = False
                        bDoPrintE = False
                        sDetailE = ""
                        sInfoE = ""
                        ' Unlike the customer query, no response argument is passed here.
                        bNoSyncReqd = QBDAccess.ItemQuerySub(tItemList, tItemCustomFieldList, tItemLineList, sFiltersPassedIn, iLoopCnt2, tBuilt, tFullNameList, tOwnerIDList, tTagNameList, sNamesInfo, sLineInfo, sFromModDateE, sToModDateE, sFromCreateDateE, sToCreateDateE, bAllFieldsE, iIterationMaxE, iIAddedE, bInactiveBothE, bDoPrintE, sDetailE, sInfoE, sDataSource, MaxRecsLoops, True, pOutReason)
                    Else
                        sFiltersPassedIn = ""
                        iLoopCnt2 = 2
                        tBuilt = Nothing
                        tTagNameList = Nothing
                        tOwnerIDList = Nothing
                        tFullNameList = Nothing
                        sNamesInfo = ""
                        sLineInfo = ""
                        sFromModDateE = pFromModDate
                        sToModDateE = ""
                        sFromCreateDateE = ""
                        sToCreateDateE = ""
                        bAllFieldsE = True
                        iIterationMaxE = IterationMax
                        iIAddedE = 0
                        bInactiveBothE = False
                        bDoPrintE = False
                        sInfoE = ""
                        sDetailE = ""
                        ' The name lists and info strings are in a different order than in the
                        ' full-sync call, but all are Nothing or empty, so the values passed are
                        ' identical.
                        bNoSyncReqd = QBDAccess.ItemQuerySub(tItemList, tItemCustomFieldList, tItemLineList, sFiltersPassedIn, iLoopCnt2, tBuilt, tTagNameList, tOwnerIDList, tFullNameList, sNamesInfo, sLineInfo, sFromModDateE, sToModDateE, sFromCreateDateE, sToCreateDateE, bAllFieldsE, iIterationMaxE, iIAddedE, bInactiveBothE, bDoPrintE, sInfoE, sDetailE, sDataSource, MaxRecsLoops, True, pOutReason)
                    End If
                    ' A False result stops the item upload: an empty reason is reported as a
                    ' cancel, anything else as an error with that reason.
                    If Not bNoSyncReqd Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems), "UpdateItemsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) = 0
                        Else
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems), "UpdateItemsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) = 0
                        End If
                        bRet = False
                        ' The jump still runs Finally, which logs the exit and clears WhereAt.
                        GoTo DoUploadItemsSubExit
                    End If
                    If tItemList IsNot Nothing AndAlso tItemList.Count > 0 Then
                        ' tItemcustomfieldlist is the same variable as tItemCustomFieldList,
                        ' because VB names ignore case.
                        retS = client.UpdateItemsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, tItemList, tItemcustomfieldlist, tItemLineList, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems))
                        iItemDetailCntr = iItemDetailCntr + tItemList.Count
                        ' Only a reply equal to "success", ignoring case, counts as accepted.
                        bRet = (retS.ToLower = "success")
                        If Not bRet Then
                            pOutReason = "ERROR: Item Upload failed " & retS
                            ' Recorded rather than acted on immediately; the remaining batches are
                            ' still queried and uploaded.
                            bUploadFailed = True
                        End If
                        formMain.lblMsg.Text = "Doing Upload Items Sync" & " - " & iItemDetailCntr.ToString.Trim & " uploaded so far"
                        formMain.lblMsg.Refresh()
                        If booFullUploadSyncOfSpecificEntity Then
                            ' The caption changes only for a single-entity full upload.
                            formMain.cmdDoSyncFULLItems.Text = "Items (" & iItemDetailCntr.ToString.Trim & ")"
                            formMain.lblMsg.Refresh()
                        End If
                    End If
                    ' Lets UI events run so a stop request can reach bStop between batches.
                    Application.DoEvents()
                    If bStop Then
                        bRet = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get Items: User canceled sync"
                        If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems), "UpdateItemsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItems) = 0
                        GoTo DoUploadItemsSubExit
                    End If
                Loop
                pInfo = pInfo & "Items: " & iItemDetailCntr.ToString.Trim
                ' The sticky flag decides the result, not the last batch's bRet.
                bRet = Not bUploadFailed
                If Not bRet Then
                    pOutReason = "Uploaded failed " & retS
                End If
            Catch ex As Exception
                bRet = False
                ' The reason starts with the Err object's number and description, then adds the
                ' exception's message and inner exceptions.
                pOutReason = "Get Items Err=" & Err.Number & " " & Err.Description
                Try
                    pOutReason = pOutReason & ".   Message: " & ex.Message
                    pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex99 As Exception
                End Try
            Finally
                ' Appended on every exit; pInfo holds the item count text only after a normal loop
                ' end.
                pOutReason = pOutReason & pInfo
                sSp = " Count=" & iItemDetailCntr.ToString
                '''' Above may or may not be useful. Assumes all were successful, or the first was. Does NOT iterate through the result of all attempted adds/upserts.
                sMsg = "Get Items Exit " & bRet & " " & pOutReason & sSp
                Common.fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)
                sMsg = "INFO" & vbTab & vbTab & vbTab & "Upload Items " & " " & sSp
                ErrorLogHandling.WriteLog(sMsg, False, "", "", "", "", "", "", "Added")
                WhereAt = ""
            End Try
DoUploadItemsSubExit:
            Return bRet
        End Function

        ''' <summary>
        ''' Uploads inventory sites with one query and at most one client call, with no batching
        ''' loop. The stop, failure and logging handling matches the other uploads.
        ''' </summary>
        Private Function DoUploadInventorySitesSub(Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
            Dim bRet As Boolean = True
            Dim retS As String = ""
            Dim pStr As String, sAr() As String, sItems As String, Sql1 As String, sFiltersPassedIn As String
            Dim bFound As Boolean, sPass As String
            Dim sFr As String, sTo As String, iLoopCnt As Integer, sMsg As String, varData As Object
            Dim iCnt As Integer, iCnt2 As Integer, MsgA() As String, MaxRecsLoops As Integer = 0, bAll As Boolean
            Dim tInventorySiteList As List(Of ZaltaNex.RALRIREN.InventorySiteFromQB)
            Dim sDataSource As String = ""
            Dim tBuiltParts As Collection
            Dim bHaveTimeFrom As Boolean, bHaveTimeTo As Boolean, bHaveBothTimes As Boolean
            Dim tEnumList As String()
            Dim tOwnerIDList As String()
            Dim tFullNameList As String()
            Dim tTagNameList As String()
            Dim iLoopCnt2 As Integer
            Dim sVal As String
            Dim tBuiltCUSTOMFIELDPartsList As Collection
            Dim sCustomFieldName As String
            Dim wrapper As Interop.QBFC16.IMsgSetRequest
            Dim sCustomField As String
            Dim sDetail As String
            Dim sInfo As String
            Dim tListIA As List(Of String)
            Dim tListIB As List(Of String)
            Dim iCntI As Integer
            Dim sQBP As String
            Dim sNamesInfo As String
            Dim sCustomFieldInfo As String
            Dim bStartOnSingleCustomerCntkey As Boolean = False
            Dim bEndOfListReached As Boolean
            Dim sLastFullNameSoFar As String
            Dim iIter As Integer = 0
            Dim bIsFullSync As Boolean = False
            Dim bNoSyncReqd As Boolean = False
            ' Counts the sites sent; with a single pass it ends either zero or equal to the size
            ' of the one list.
            Dim iInventorySiteListCntr As Integer = 0
            Dim pInfo As String = ""
            Dim sSp As String
            Dim bUploadFailed As Boolean = False
            WhereAt = "DoUploadInventorySitesSub"
            Try
                ' The single list filled by the only query.
                tInventorySiteList = New List(Of ZaltaNex.RALRIREN.InventorySiteFromQB)
                ' Full sync passes empty date filters; otherwise pFromModDate goes in the slot the
                ' full call leaves empty. -99 is passed where the looping uploads pass
                ' MaxRecsLoops.
                If gblSyncType = "F" Then
                    bNoSyncReqd = QBDAccess.InventorySiteQuerySub(tInventorySiteList, "", 2, "", "", "", "", "", "", True, IterationMax, 0, False, False, "", "", "", -99, True, pOutReason)
                Else
                    bNoSyncReqd = QBDAccess.InventorySiteQuerySub(tInventorySiteList, "", 2, "", "", pFromModDate, "", "", "", True, IterationMax, 0, False, False, "", "", "", -99, True, pOutReason)
                End If
                ' False from the query aborts: an empty reason is reported as a cancel, otherwise
                ' as an error carrying the reason.
                If Not bNoSyncReqd Then
                    If pOutReason = "" Then
                        If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) = 0
                    Else
                        If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                        SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) = 0
                    End If
                    bRet = False
                    ' Finally still runs after this jump, so the count (zero) is logged.
                    GoTo DoUploadInventorySitesSubExit
                End If
                ' Nothing is sent when the query returns no sites, and bRet then stays True.
                If tInventorySiteList IsNot Nothing AndAlso tInventorySiteList.Count > 0 Then
                    retS = client.UpdateInventorySitesFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, tInventorySiteList, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites))
                    iInventorySiteListCntr = iInventorySiteListCntr + tInventorySiteList.Count
                    ' Only a "success" reply, in any case, counts as accepted.
                    bRet = (retS.ToLower = "success")
                    If Not bRet Then
                        pOutReason = "ERROR: Inventory Sites Upload failed " & retS
                        bUploadFailed = True
                    End If
                    formMain.lblMsg.Text = "Doing Upload Inventory Sites Sync" & " - " & iInventorySiteListCntr.ToString.Trim & " uploaded so far"
                    formMain.lblMsg.Refresh()
                    If booFullUploadSyncOfSpecificEntity Then
                        formMain.cmdDoSyncFULLInventorySites.Text = "Inventory Sites (" & iInventorySiteListCntr.ToString.Trim & ")"
                        formMain.lblMsg.Refresh()
                    End If
                End If
                ' The stop flag is checked once, after the single upload; a cancel seen here
                ' returns False even though that upload was already sent.
                Application.DoEvents()
                If bStop Then
                    bRet = False
                    RetB = eRetB.Canceled
                    pOutReason = "Get Inventory Sites: User canceled sync"
                    If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(Eunmupc.enumUC2RALRIRENInventorySites) = 0
                    GoTo DoUploadInventorySitesSubExit
                End If
                pInfo = pInfo & "Inventory Sites: " & iInventorySiteListCntr.ToString.Trim
                ' With a single batch the sticky flag and the last bRet agree.
                bRet = Not bUploadFailed
                If Not bRet Then
                    pOutReason = "Uploaded failed " & retS
                End If
            Catch ex As Exception
                bRet = False
                ' Same reason layout as the other uploads: Err number and description first, then
                ' the exception message and inner exceptions.
                pOutReason = "Get Inventory Sites Err=" & Err.Number & " " & Err.Description
                Try
                    pOutReason = pOutReason & ".   Message: " & ex.Message
                    pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex99 As Exception
                End Try
            Finally
                ' pInfo holds the site count only if the code got past the stop check.
                pOutReason = pOutReason & pInfo
                sSp = " Count=" & iInventorySiteListCntr.ToString
                '''' Above may or may not be useful. Assumes all were successful, or the first was. Does NOT iterate through the result of all attempted adds/upserts.
                sMsg = "Get Inventory Sites Exit " & bRet & " " & pOutReason & sSp
                Common.fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)
                sMsg = "INFO" & vbTab & vbTab & vbTab & "Upload Inventory Sites " & " " & sSp
                ErrorLogHandling.WriteLog(sMsg, False, "", "", "", "", "", "", "Added")
                WhereAt = ""
            End Try
DoUploadInventorySitesSubExit:
            Return bRet
        End Function

        ''' <summary>
        ''' Uploads item sites batch by batch with the same loop, stop handling and sticky failure
        ''' flag as customers and items. Every pass uses the same query arguments, whatever the sync
        ''' type.
        ''' </summary>
        Private Function DoUploadItemSitesSub(Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
            Dim bRet As Boolean = True
            Dim retS As String = ""
            Dim pStr As String, sAr() As String, sItems As String, Sql1 As String, sFiltersPassedIn As String
            Dim bFound As Boolean, sPass As String
            Dim sFr As String, sTo As String, iLoopCnt As Integer, sMsg As String, varData As Object
            ' ItemSiteListCntr totals rows sent across batches; MaxRecsLoops is given 9999 here
            ' and again just before the loop.
            Dim iCnt As Integer, iCnt2 As Integer, MsgA() As String, MaxRecsLoops As Integer = 9999, bAll As Boolean, ItemSiteListCntr As Integer = 0
            Dim tItemSiteList As List(Of ZaltaNex.RALRIREN.ItemSiteFromQB)
            Dim sDataSource As String = ""
            Dim tBuiltParts As Collection
            Dim bHaveTimeFrom As Boolean, bHaveTimeTo As Boolean, bHaveBothTimes As Boolean
            Dim tEnumList As String()
            Dim tOwnerIDList As String()
            Dim tFullNameList As String()
            Dim tTagNameList As String()
            Dim iLoopCnt2 As Integer
            Dim sVal As String
            Dim tBuiltCUSTOMFIELDPartsList As Collection
            Dim sCustomFieldName As String
            Dim wrapper As Interop.QBFC16.IMsgSetRequest
            Dim response As Interop.QBFC16.ICustomerRet
            Dim sCustomField As String
            Dim sDetail As String
            Dim sInfo As String
            Dim tListIA As List(Of String)
            Dim tListIB As List(Of String)
            Dim iCntI As Integer
            Dim sQBP As String
            Dim tBuilt As Collection
            Dim sNamesInfo As String
            Dim sLineInfo As String
            Dim sAddressInfo As String
            Dim sContactInfo As String
            Dim sCustomFieldInfo As String
            Dim tstrArray As String()
            Dim sLineFullName As String
            Dim sLine As String
            Dim tModDate As String
            Dim tCreateDate As String
            Dim tModTime As String
            Dim tCreateTime As String
            Dim bStartOnSingleCustomerCntkey As Boolean = False
            Dim tSalesTermName As String
            Dim dCustomerCreditLimit As Decimal
            Dim dCustomerJobCreditLimit As Decimal
            Dim bAccountActive As Boolean
            Dim bJobActive As Boolean
            Dim iSLoopCnt As Integer
            Dim tListS As List(Of String)
            Dim bEndOfListReached As Boolean
            Dim sLastFullNameSoFar As String
            Dim tSA As String()
            Dim iIter As Integer = 0
            Dim bNoSyncReqd As Boolean = False
            Dim pInfo As String = ""
            Dim sSp As String
            Dim bUploadFailed As Boolean = False
            WhereAt = "DoUploadItemSitesSub"
            Try
                MaxRecsLoops = 9999
                ' Apart from the GoTo exits, the loop ends only when MaxRecsLoops reaches zero or
                ' below, and only the query call receives it.
                Do Until MaxRecsLoops <= 0
                    ' A new list each pass keeps every upload to the rows of one query batch.
                    tItemSiteList = New List(Of ZaltaNex.RALRIREN.ItemSiteFromQB)
                    Dim bIsFullSync As Boolean = True
                    ' There is no branch on gblSyncType: each pass issues the same query with
                    ' empty date filters and passes sDataSource and MaxRecsLoops along.
                    bNoSyncReqd = QBDAccess.ItemSiteQuerySub(tItemSiteList, "", 2, "", "", "", "", "", "", True, IterationMax, 0, False, False, "", "", sDataSource, MaxRecsLoops, True, pOutReason)
                    ' False from the query stops the upload; an empty reason becomes a cancel
                    ' report, anything else an error report.
                    If Not bNoSyncReqd Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) = 0
                        Else
                            If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) = 0
                        End If
                        bRet = False
                        ' Leaving through GoTo still runs Finally, so the exit and the count so
                        ' far are logged.
                        GoTo DoUploadItemSitesSubExit
                    End If
                    ' An empty batch skips the client call and leaves bRet and the counter
                    ' unchanged.
                    If tItemSiteList IsNot Nothing AndAlso tItemSiteList.Count > 0 Then
                        ' Sends the batch with the item-site sync id from SyncIDUploadAR.
                        retS = client.UpdateItemSitesFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, tItemSiteList, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites))
                        ' Running total across batches: batches of 1000 and 37 give 1037.
                        ItemSiteListCntr = ItemSiteListCntr + tItemSiteList.Count
                        bRet = (retS.ToLower = "success")
                        If Not bRet Then
                            pOutReason = "ERROR: Item Sites Upload failed " & retS
                            ' The failure is remembered and the loop continues; the result is
                            ' decided after the loop.
                            bUploadFailed = True
                        End If
                        formMain.lblMsg.Text = "Doing Upload Item Sites Sync" & " - " & ItemSiteListCntr.ToString.Trim & " uploaded so far"
                        formMain.lblMsg.Refresh()
                        If booFullUploadSyncOfSpecificEntity Then
                            formMain.cmdDoSyncFULLItemSites.Text = "Item Sites (" & ItemSiteListCntr.ToString.Trim & ")"
                            formMain.lblMsg.Refresh()
                        End If
                    End If
                    ' Lets pending UI messages run so a stop request can set bStop before the
                    ' check below.
                    Application.DoEvents()
                    ' Checked only between batches, so batches already uploaded stay uploaded.
                    If bStop Then
                        bRet = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get Item Sites: User canceled sync"
                        If SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(Eunmupc.enumUC2RALRIRENItemSites) = 0
                        GoTo DoUploadItemSitesSubExit
                    End If
                Loop
                pInfo = pInfo & "Item Sites: " & ItemSiteListCntr.ToString.Trim
                ' The sticky flag gives the result: any rejected batch makes the whole call False.
                bRet = Not bUploadFailed
                If Not bRet Then
                    pOutReason = "Uploaded failed " & retS
                End If
            Catch ex As Exception
                bRet = False
                ' Err number and description start the reason, followed by the exception and inner
                ' exception details.
                pOutReason = "Get Item Sites Err=" & Err.Number & " " & Err.Description
                Try
                    pOutReason = pOutReason & ".   Message: " & ex.Message
                    pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex99 As Exception
                End Try
            Finally
                ' Runs on every exit; pInfo adds the item-site count only after a normal loop end.
                pOutReason = pOutReason & pInfo
                sSp = " Count=" & ItemSiteListCntr.ToString
                '''' Above may or may not be useful. Assumes all were successful, or the first was. Does NOT iterate through the result of all attempted adds/upserts.
                sMsg = "Get Item Sites Exit " & bRet & " " & pOutReason & sSp
                Common.fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)
                sMsg = "INFO" & vbTab & vbTab & vbTab & "Upload Item Sites " & " " & sSp
                ErrorLogHandling.WriteLog(sMsg, False, "", "", "", "", "", "", "Added")
                WhereAt = ""
            End Try
DoUploadItemSitesSubExit:
            Return bRet
        End Function
    End Module
End Namespace
