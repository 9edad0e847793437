' Reads sales transactions of one kind page by page through the QBDAccess query routines, sends
' each page's headers, lines and their custom fields to the remote client, and then sends that
' page's linked transactions in chunks of at most IterationMax entries. A single function handles
' all four kinds with four near-identical loops, and pTranType picks which loop runs. Per-page
' data lives in lists that are created fresh on every pass, while the counters, OutXML and TotCnt
' carry over from page to page. The function shares module-level state with the rest of
' UploadsSub: the sync IDs in SyncIDUploadAR slots 13 and 18, gblSyncType, bStop, RetB, WhereAt,
' the client proxy and formMain's status label. On a query failure or a cancel it reports each
' open sync ID to the client and zeroes it. Every exit passes through the Finally block, which
' logs the outcome.
Imports Interop.QBFC16
Imports ZaltaNex.RALRIREN

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

    ''' <summary>
    ''' Returns True when the loop for the requested kind runs until TotCnt is spent with every
    ''' upload accepted. It returns False on a failed query, a rejected upload, a cancel or an
    ''' exception. pOutReason passes the reason back by reference. pUploadMessage gains a summary
    ''' only when the loop finishes normally. pTranType is compared case-sensitively against
    ''' "Invoices", "SalesReceipts", "CreditMemos" and "Estimates". Any other value runs no loop, so
    ''' the function returns True with nothing uploaded.
    ''' </summary>
    Private Function DoUploadSalesTransactionsSub(ByVal pTranType As String, Optional ByVal pFromModDate As String = "", Optional ByVal pFromModTime As String = "", Optional ByRef pOutReason As String = "", Optional ByRef pUploadMessage As String = "") As Boolean
        Dim strMsg As String
        Dim success As Boolean
        Dim ErrMsg As String
        Dim TotCnt As Integer
        Dim OutXML As String

        Dim InvoiceCount As Integer
        Dim SalesReceiptCount As Integer
        Dim CreditMemoCount As Integer
        Dim EstimateCount As Integer

        Dim TotalLinkedTrxCount As Integer
        Dim TotalTrxCnt As Integer
        Dim InvoicesFound As Boolean

        ' success starts True, and each upload reply overwrites it. The value returned at GetOut
        ' is therefore the last one set before leaving.
        success = True

        strMsg = ""
        ' 9999 only makes the first test of each Do While loop pass. Inside the loop, only the
        ' query call receives TotCnt, so a loop ends normally only once that call leaves TotCnt at
        ' zero or below.
        TotCnt = 9999
        OutXML = ""

        ' These counters keep running across pages, and only the one matching pTranType moves
        ' during a call. TotalTrxCnt feeds the Count in the exit log. TotalLinkedTrxCount feeds
        ' the summary and also decides when linked entries are chunked.
        InvoiceCount = 0
        SalesReceiptCount = 0
        CreditMemoCount = 0
        EstimateCount = 0

        TotalLinkedTrxCount = 0
        TotalTrxCnt = 0
        InvoicesFound = False

        ' WhereAt marks where the module currently is; the Finally block clears it on every exit
        ' path, including the GoTo jumps.
        WhereAt = "DoUploadInvoicesSub"

        Try

            If pTranType = "Invoices" Then
                Do While TotCnt > 0
                    ' The lists are new on each page, so nothing from an earlier page is sent
                    ' again. The query receives all five lists; the header upload sends the first
                    ' four, and LTList goes out separately below.
                    Dim IList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
                    Dim ICFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB)
                    Dim LList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB)
                    Dim LCFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB)
                    Dim LTList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)

                    ' A full sync ("F") passes FromTxnDateTime in one argument slot and leaves the
                    ' pFromModDate slot blank; any other sync type does the reverse. Every other
                    ' argument is the same in both calls, including IterationMax, OutXML, TotCnt,
                    ' DoUploadAR(29) and pOutReason.
                    If gblSyncType = "F" Then
                        InvoicesFound = QBDAccess.InvoiceQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        FromTxnDateTime, "", "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    Else
                        InvoicesFound = QBDAccess.InvoiceQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        "", pFromModDate, "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    End If

                    ' A False return from the query ends the whole function. An empty pOutReason
                    ' is reported as a user cancel, and a non-empty one is reported as Error. In
                    ' both cases each sync ID above zero gets one status call and is then zeroed,
                    ' so later code sees no open sync for slots 13 and 18.
                    If InvoicesFound = False Then
                        If pOutReason = "" Then
                            ' A slot is only reported when it holds an ID above zero. Zero means
                            ' no sync is open for it, so no status call is made.
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                ' The message for slot 18 is the trimmed reason cut to at most
                                ' intSyncMessageMaxLength characters. With a limit of 200, a
                                ' 250-character reason keeps its first 200 characters, and a
                                ' 50-character reason passes whole. In this branch the reason is
                                ' empty, so an empty message goes out.
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        Else
                            If SyncIDUploadAR(13) > 0 Then
                                ' Slot 13 receives pOutReason as it stands, untrimmed and uncut.
                                ' Only the slot 18 message is limited in length.
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        End If
                        success = False
                        ' GoTo leaves the Try block, so the Finally logging runs with success
                        ' False before the Return at GetOut.
                        GoTo GetOut
                    End If

                    ' A page with no headers skips both uploads, but the loop still pumps
                    ' messages, checks bStop and queries again while TotCnt stays above zero.
                    If Not IList Is Nothing AndAlso ((IList.Count) > 0) Then
                        ' The header page is sent in one call together with its header custom
                        ' fields, lines and line custom fields, tagged with the sync ID in slot
                        ' 13.
                        strMsg = client.UpdateSalesTransactionsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, IList, ICFList, LList, LCFList, SyncIDUploadAR(13))
                        ' The count is added before the reply is checked, so the exit log's Count
                        ' includes a page the client rejected.
                        InvoiceCount += IList.Count
                        TotalTrxCnt += IList.Count
                        ' Only a reply equal to "success" in any letter case counts as accepted.
                        ' Any other text fails and is appended to pOutReason.
                        success = (strMsg.ToLower = "success")
                        If Not success Then
                            pOutReason = "ERROR: Invoices Upload failed " + strMsg
                            GoTo GetOut
                        End If
                        '---------------Now Upload any Linked Transactions-1---------------
                        If Not LTList Is Nothing AndAlso LTList.Count > 0 Then
                            ' TotalLinkedTrxCount is a running total, and it is never smaller than
                            ' this page's LTList.Count. So any page with more than IterationMax
                            ' linked entries is always split, and every call below carries at most
                            ' IterationMax of them.
                            TotalLinkedTrxCount += LTList.Count
                            Dim ALsiTemp As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                            ' Once the running total passes IterationMax, even a small page takes
                            ' this path; that only yields a single chunk. While the total stays at
                            ' or under IterationMax, ALsiTemp stays empty and LTList is sent
                            ' whole.
                            If TotalLinkedTrxCount > IterationMax Then
                                Dim i As Int16

                                ' All linked entries move into ALsiTemp, and LTList is refilled
                                ' with the first IterationMax of them. The entries are taken from
                                ' the front so their original order is kept.
                                ALsiTemp.AddRange(LTList)
                                LTList.Clear()
                                i = 0
                                Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                    LTList.Add(ALsiTemp(0))
                                    ALsiTemp.RemoveAt(0)
                                    i += 1
                                Loop ' While (i < IterationMax) 
                            End If 'If TotalLinkedTrxCount > IterationMax Then
                            ' Worked trace with IterationMax 100 and 250 linked entries. The first
                            ' chunk of 100 is sent, leaving 150 in ALsiTemp. The refill takes 100
                            ' and leaves 50, then the next refill takes the last 50. After the
                            ' third send ALsiTemp is empty and Exit Do ends the loop, so there are
                            ' three calls in all.
                            Do While LTList.Count > 0
                                strMsg = client.UpdateSalesLinkedTransFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, LTList, SyncIDUploadAR(18))
                                success = (strMsg.ToLower = "success")
                                ' On a rejected chunk the reason is logged through fnDebug and the
                                ' function leaves. Chunks still waiting in ALsiTemp are not sent.
                                If Not success Then
                                    pOutReason = "Upload SalesLinkedTrans failed " & strMsg
                                    ' --- Write error message to log ---
                                    ErrMsg = "Upload RALRIREN SalesLinkedTrans Failed " + pOutReason
                                    fnDebug(ErrMsg, 5, False, True, False, False, False, False, 3000000)
                                    GoTo GetOut
                                End If
                                ' Refilling replaces LTList's contents with the next chunk. When
                                ' ALsiTemp has nothing left, the chunk just sent was the last one.
                                If Not ALsiTemp Is Nothing AndAlso ((ALsiTemp.Count > 0)) Then
                                    Dim i As Int16
                                    LTList.Clear()
                                    i = 0
                                    Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                        LTList.Add(ALsiTemp(0))
                                        ALsiTemp.RemoveAt(0)
                                        i += 1
                                    Loop ' While (i < IterationMax) 
                                Else
                                    Exit Do
                                End If
                            Loop
                            ' LTList is emptied once its entries have all been sent, before the
                            ' page's status is shown.
                            LTList.Clear()
                        End If   'If Not LTList Is Nothing AndAlso LTList.Count > 0 Then
                        ' The label shows the running count for this kind. Refresh repaints it at
                        ' once, since the loop keeps the thread busy until DoEvents below.
                        formMain.lblMsg.Text = "Doing Upload Invoices Sync - " + InvoiceCount.ToString.Trim + " uploaded so far"
                        formMain.lblMsg.Refresh()
                    Else
                        'No Invoices to upload
                    End If

                    ' DoEvents handles pending window messages between pages. This keeps the form
                    ' responsive and lets a handler that sets bStop run before the flag is
                    ' checked.
                    System.Windows.Forms.Application.DoEvents()
                    ' bStop is only checked after a page is fully sent, so a cancel never splits
                    ' one page's headers from its linked uploads. RetB is set to Canceled, and
                    ' pOutReason is set before the status calls, so slot 18 receives the cut-down
                    ' cancel text while slot 13 gets an empty message.
                    If bStop Then
                        success = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get Invoices: User canceled sync"
                        If SyncIDUploadAR(13) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        End If
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        SyncIDUploadAR(18) = 0
                        GoTo GetOut
                    End If
                Loop 'Do While TotCnt > 0
                ' The summary is only appended when the loop runs until TotCnt is spent. Every
                ' GoTo GetOut path skips it.
                pUploadMessage = pUploadMessage + "Invoices: " + InvoiceCount.ToString.Trim() + " Inv Linked Trx: " + TotalLinkedTrxCount.ToString.Trim
            End If

            '-----------------------------------------
            If pTranType = "SalesReceipts" Then
                ' The loop for SalesReceipts follows the Invoices loop step for step, with its own
                ' counter and messages.
                Do While TotCnt > 0
                    Dim IList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
                    Dim ICFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB)
                    Dim LList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB)
                    Dim LCFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB)
                    Dim LTList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                    If gblSyncType = "F" Then
                        ' Unlike the other three query routines, SalesReceiptQuerySub is given no
                        ' DoUploadAR(29) argument. Otherwise the full-sync and modified-date
                        ' variants differ in the same slots as for invoices.
                        InvoicesFound = QBDAccess.SalesReceiptQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        FromTxnDateTime, "", "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, pOutReason)
                    Else
                        InvoicesFound = QBDAccess.SalesReceiptQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        "", pFromModDate, "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, pOutReason)
                    End If

                    ' The query result is still held in InvoicesFound; an empty or filled
                    ' pOutReason again selects between a cancel status and an Error status.
                    If InvoicesFound = False Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        Else
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        End If
                        success = False
                        GoTo GetOut
                    End If

                    ' Empty pages are skipped the same way as for invoices, so an all-empty range
                    ' still loops until TotCnt is spent.
                    If Not IList Is Nothing AndAlso ((IList.Count) > 0) Then

                        strMsg = client.UpdateSalesTransactionsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, IList, ICFList, LList, LCFList, SyncIDUploadAR(13))
                        ' SalesReceiptCount feeds only the label and the summary, while
                        ' TotalTrxCnt goes to the exit log. Both grow before the reply is checked.
                        SalesReceiptCount += IList.Count
                        TotalTrxCnt += IList.Count
                        success = (strMsg.ToLower = "success")
                        If Not success Then
                            pOutReason = "ERROR: SalesReceipts Upload failed " + strMsg
                            GoTo GetOut
                        End If

                        '---------------Now Upload any Linked Transactions-2---------------
                        If Not LTList Is Nothing AndAlso LTList.Count > 0 Then
                            ' The same chunking rule applies here. Any page with more than
                            ' IterationMax linked entries is split into chunks of at most that
                            ' many.
                            TotalLinkedTrxCount += LTList.Count
                            Dim ALsiTemp As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                            If TotalLinkedTrxCount > IterationMax Then
                                Dim i As Int16

                                ALsiTemp.AddRange(LTList)
                                LTList.Clear()
                                i = 0
                                Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                    LTList.Add(ALsiTemp(0))
                                    ALsiTemp.RemoveAt(0)
                                    i += 1
                                Loop ' While (i < IterationMax) 
                            End If 'If TotalLinkedTrxCount > IterationMax Then
                            ' The chunks are sent in order under the sync ID in slot 18, and the
                            ' loop stops at the first rejected chunk.
                            Do While LTList.Count > 0
                                strMsg = client.UpdateSalesLinkedTransFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, LTList, SyncIDUploadAR(18))
                                success = (strMsg.ToLower = "success")
                                If Not success Then
                                    pOutReason = "Upload SalesLinkedTrans failed " & strMsg
                                    ' --- Write error message to log ---
                                    ErrMsg = "Upload RALRIREN SalesLinkedTrans Failed " + pOutReason
                                    fnDebug(ErrMsg, 5, False, True, False, False, False, False, 3000000)
                                    GoTo GetOut
                                End If
                                If Not ALsiTemp Is Nothing AndAlso ((ALsiTemp.Count > 0)) Then
                                    Dim i As Int16
                                    LTList.Clear()
                                    i = 0
                                    Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                        LTList.Add(ALsiTemp(0))
                                        ALsiTemp.RemoveAt(0)
                                        i += 1
                                    Loop ' While (i < IterationMax) 
                                Else
                                    Exit Do
                                End If
                            Loop
                            LTList.Clear()
                        End If   'If Not LTList Is Nothing AndAlso LTList.Count > 0 Then

                        ' The label text names SalesReceipts, so the user can tell which loop is
                        ' running.
                        formMain.lblMsg.Text = "Doing Upload SalesReceipts Sync - " + SalesReceiptCount.ToString.Trim + " uploaded so far"
                        formMain.lblMsg.Refresh()
                    Else
                        'No SalesReceipts to upload
                    End If

                    ' Messages are pumped between pages so a cancel request can take effect before
                    ' the next query.
                    System.Windows.Forms.Application.DoEvents()
                    If bStop Then
                        success = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get SalesReceipts: User canceled sync"
                        If SyncIDUploadAR(13) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        End If
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        SyncIDUploadAR(18) = 0
                        GoTo GetOut
                    End If
                Loop 'Do While TotCnt > 0
                ' The summary starts with two spaces so it reads apart from anything already in
                ' pUploadMessage.
                pUploadMessage = pUploadMessage + "  SalesReceipts: " + SalesReceiptCount.ToString.Trim() + " SR Linked Trx: " + TotalLinkedTrxCount.ToString.Trim
            End If

            '-----------------------------------------
            If pTranType = "CreditMemos" Then
                ' The loop for CreditMemos repeats the same page-query-upload cycle, with
                ' CreditMemoCount and credit-memo messages.
                Do While TotCnt > 0
                    Dim IList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
                    Dim ICFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB)
                    Dim LList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB)
                    Dim LCFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB)
                    Dim LTList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                    If gblSyncType = "F" Then
                        ' CreditMemoQuerySub takes the same argument list as the invoice query,
                        ' including DoUploadAR(29).
                        InvoicesFound = QBDAccess.CreditMemoQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        FromTxnDateTime, "", "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    Else
                        InvoicesFound = QBDAccess.CreditMemoQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        "", pFromModDate, "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    End If

                    ' A False return again ends the function after closing both sync IDs. An empty
                    ' pOutReason is treated as a cancel.
                    If InvoicesFound = False Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        Else
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        End If
                        success = False
                        GoTo GetOut
                    End If

                    If Not IList Is Nothing AndAlso ((IList.Count) > 0) Then

                        ' The credit memo headers go through the same client upload as invoices,
                        ' in the same shape of four lists.
                        strMsg = client.UpdateSalesTransactionsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, IList, ICFList, LList, LCFList, SyncIDUploadAR(13))
                        CreditMemoCount += IList.Count
                        TotalTrxCnt += IList.Count
                        success = (strMsg.ToLower = "success")
                        If Not success Then
                            pOutReason = "ERROR: CreditMemos Upload failed " + strMsg
                            GoTo GetOut
                        End If
                        '---------------Now Upload any Linked Transactions-1---------------
                        If Not LTList Is Nothing AndAlso LTList.Count > 0 Then
                            ' Linked entries from credit memos add to the same running total,
                            ' which only covers this call's kind.
                            TotalLinkedTrxCount += LTList.Count
                            Dim ALsiTemp As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                            If TotalLinkedTrxCount > IterationMax Then
                                Dim i As Int16

                                ALsiTemp.AddRange(LTList)
                                LTList.Clear()
                                i = 0
                                Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                    LTList.Add(ALsiTemp(0))
                                    ALsiTemp.RemoveAt(0)
                                    i += 1
                                Loop ' While (i < IterationMax) 
                            End If 'If TotalLinkedTrxCount > IterationMax Then
                            ' Each chunk goes in its own client call. A rejection leaves the
                            ' remaining chunks in ALsiTemp unsent.
                            Do While LTList.Count > 0
                                strMsg = client.UpdateSalesLinkedTransFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, LTList, SyncIDUploadAR(18))
                                success = (strMsg.ToLower = "success")
                                If Not success Then
                                    pOutReason = "Upload SalesLinkedTrans failed " & strMsg
                                    ' --- Write error message to log ---
                                    ErrMsg = "Upload RALRIREN SalesLinkedTrans Failed " + pOutReason
                                    fnDebug(ErrMsg, 5, False, True, False, False, False, False, 3000000)
                                    GoTo GetOut
                                End If
                                If Not ALsiTemp Is Nothing AndAlso ((ALsiTemp.Count > 0)) Then
                                    Dim i As Int16
                                    LTList.Clear()
                                    i = 0
                                    Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                        LTList.Add(ALsiTemp(0))
                                        ALsiTemp.RemoveAt(0)
                                        i += 1
                                    Loop ' While (i < IterationMax) 
                                Else
                                    Exit Do
                                End If
                            Loop
                            LTList.Clear()
                        End If   'If Not LTList Is Nothing AndAlso LTList.Count > 0 Then

                        ' The progress label is refreshed after both uploads for this page have
                        ' gone through.
                        formMain.lblMsg.Text = "Doing Upload CreditMemos Sync - " + CreditMemoCount.ToString.Trim + " uploaded so far"
                        formMain.lblMsg.Refresh()
                    Else
                        'No CreditMemos to upload
                    End If

                    System.Windows.Forms.Application.DoEvents()
                    ' A cancel here sets RetB to Canceled and closes whichever sync IDs are open,
                    ' just as in the other loops.
                    If bStop Then
                        success = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get CreditMemos: User canceled sync"
                        If SyncIDUploadAR(13) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        End If
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        SyncIDUploadAR(18) = 0
                        GoTo GetOut
                    End If
                Loop 'Do While TotCnt > 0
                ' The CreditMemos summary reports the header count and the linked count from this
                ' call only.
                pUploadMessage = pUploadMessage + "  CreditMemos: " + CreditMemoCount.ToString.Trim() + " CM Linked Trx: " + TotalLinkedTrxCount.ToString.Trim
            End If

            '-----------------------------------------
            If pTranType = "Estimates" Then
                ' The Estimates loop is the fourth and last, with one extra progress display on
                ' the form.
                Do While TotCnt > 0
                    Dim IList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
                    Dim ICFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB)
                    Dim LList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB)
                    Dim LCFList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB)
                    Dim LTList As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                    If gblSyncType = "F" Then
                        ' EstimateQuerySub gets the same arguments as the invoice and credit memo
                        ' queries.
                        InvoicesFound = QBDAccess.EstimateQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        FromTxnDateTime, "", "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    Else
                        InvoicesFound = QBDAccess.EstimateQuerySub(IList, ICFList, LList, LCFList, LTList, "", ENActiveStatus.asAll, "", "",
                                                        "", pFromModDate, "", "", "", True, IterationMax, 0, False, False, "", "", OutXML, TotCnt, True, DoUploadAR(29), pOutReason)
                    End If

                    ' A query failure here is handled exactly as in the other loops: each open
                    ' sync ID is closed and the function leaves with False.
                    If InvoicesFound = False Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        Else
                            If SyncIDUploadAR(13) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            End If
                            SyncIDUploadAR(13) = 0
                            If SyncIDUploadAR(18) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            SyncIDUploadAR(18) = 0
                        End If
                        success = False
                        GoTo GetOut
                    End If

                    If Not IList Is Nothing AndAlso ((IList.Count) > 0) Then

                        ' Estimate headers are sent through the same client upload under the sync
                        ' ID in slot 13.
                        strMsg = client.UpdateSalesTransactionsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, IList, ICFList, LList, LCFList, SyncIDUploadAR(13))
                        EstimateCount += IList.Count
                        TotalTrxCnt += IList.Count
                        success = (strMsg.ToLower = "success")
                        If Not success Then
                            pOutReason = "ERROR: Estimates Upload failed " + strMsg
                            GoTo GetOut
                        End If
                        '---------------Now Upload any Linked Transactions-1---------------
                        If Not LTList Is Nothing AndAlso LTList.Count > 0 Then
                            ' The linked count and the chunking test work as above, with
                            ' IterationMax as the cap on each call.
                            TotalLinkedTrxCount += LTList.Count
                            Dim ALsiTemp As New List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
                            If TotalLinkedTrxCount > IterationMax Then
                                Dim i As Int16

                                ALsiTemp.AddRange(LTList)
                                LTList.Clear()
                                i = 0
                                Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                    LTList.Add(ALsiTemp(0))
                                    ALsiTemp.RemoveAt(0)
                                    i += 1
                                Loop ' While (i < IterationMax) 
                            End If 'If TotalLinkedTrxCount > IterationMax Then
                            ' This loop runs at least once whenever the page has linked entries,
                            ' and ends at Exit Do once ALsiTemp is empty.
                            Do While LTList.Count > 0
                                strMsg = client.UpdateSalesLinkedTransFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, LTList, SyncIDUploadAR(18))
                                success = (strMsg.ToLower = "success")
                                If Not success Then
                                    pOutReason = "Upload SalesLinkedTrans failed " & strMsg
                                    ' --- Write error message to log ---
                                    ErrMsg = "Upload RALRIREN SalesLinkedTrans Failed " + pOutReason
                                    fnDebug(ErrMsg, 5, False, True, False, False, False, False, 3000000)
                                    GoTo GetOut
                                End If
                                If Not ALsiTemp Is Nothing AndAlso ((ALsiTemp.Count > 0)) Then
                                    Dim i As Int16
                                    LTList.Clear()
                                    i = 0
                                    Do While (i < IterationMax) And (ALsiTemp.Count > 0)
                                        LTList.Add(ALsiTemp(0))
                                        ALsiTemp.RemoveAt(0)
                                        i += 1
                                    Loop ' While (i < IterationMax) 
                                Else
                                    Exit Do
                                End If
                            Loop
                            LTList.Clear()
                        End If   'If Not LTList Is Nothing AndAlso LTList.Count > 0 Then

                        formMain.lblMsg.Text = "Doing Upload Estimates Sync - " + EstimateCount.ToString.Trim + " uploaded so far"
                        formMain.lblMsg.Refresh()
                        ' Only the Estimates loop updates the full-sync button caption. It shows
                        ' TotalTrxCnt, the number of headers this call has sent so far.
                        If booFullUploadSyncOfSpecificEntity Then
                            formMain.cmdDoSyncFULLSalesTransactions.Text = "Sales Transactions (" + TotalTrxCnt.ToString.Trim + ")"
                            formMain.lblMsg.Refresh()
                        End If
                    Else
                        'No Estimates to upload
                    End If

                    ' DoEvents also lets the new button caption paint before the cancel check.
                    System.Windows.Forms.Application.DoEvents()
                    ' Canceling here stops after the current page; pages already sent stay
                    ' uploaded.
                    If bStop Then
                        success = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get Estimates: User canceled sync"
                        If SyncIDUploadAR(13) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        End If
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then
                            client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        SyncIDUploadAR(18) = 0
                        GoTo GetOut
                    End If
                Loop 'Do While TotCnt > 0
                ' The Estimates summary is the last one appended, and only when its loop finishes
                ' normally.
                pUploadMessage = pUploadMessage + "  Estimates: " + EstimateCount.ToString.Trim() + " Est Linked Trx: " + TotalLinkedTrxCount.ToString.Trim
            End If

            ' This line is reached only when no GoTo left early. That includes the case where
            ' pTranType matched none of the four kinds.
            success = True

        Catch ex As Exception
            ' Any exception raised inside the loops lands here. Sync IDs are not reported on this
            ' path, and the reason is built for the exit log.
            success = False
            ' In a Catch block, Err is filled from the caught exception, so Err.Number and
            ' Err.Description describe ex.
            pOutReason = "Get SalesTrans Err=" & Err.Number & " " & Err.Description
            ' The inner Try keeps a failure while building the text from escaping the Catch.
            ' pOutReason then keeps whatever was added before that failure.
            Try
                pOutReason = pOutReason + ".   Message: " + ex.Message
                pOutReason = pOutReason + ".  InnerException: " + If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                ' The message two levels down is read only when both levels exist; otherwise "n/a"
                ' stands in.
                pOutReason = pOutReason + ".  InnerExceptionMessage: " + If(ex.InnerException Is Nothing, "n/a",
                                                                            If(ex.InnerException.InnerException Is Nothing, "n/a",
                                                                                               ex.InnerException.InnerException.Message.ToString))
            Catch ex2 As Exception
            End Try
        Finally
            ' Finally runs on every exit, including each GoTo GetOut. strMsg is reused here for
            ' the count text.
            strMsg = " Count=" & TotalTrxCnt.ToString
            ' The debug line records success, the final reason and the number of headers sent, in
            ' that order.
            ErrMsg = "Get SalesTrans Exit " & success & " " & pOutReason & strMsg
            fnDebug(ErrMsg, 5, False, True, False, False, False, False, 3000000)
            ErrMsg = "INFO" + vbTab + vbTab + vbTab + "Upload SalesTrans  " & strMsg
            ' The INFO line goes to the error log with only the count, whatever the outcome.
            ErrorLogHandling.WriteLog(ErrMsg, False, "", "", "", "", "", "", "Added")
            WhereAt = ""
        End Try

' GetOut lies outside the Try block, so every jump to it first passes through Finally.
GetOut:
        ' success is the value set by the last check before leaving, or False from the Catch
        ' block.
        Return success
    End Function

End Module
End Namespace
