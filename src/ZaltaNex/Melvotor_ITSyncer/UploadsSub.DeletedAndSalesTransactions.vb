' Two module functions upload transaction data read through QBDAccess to the remote service
' reached by client. DoUploadDeletedTransactions fetches deleted transactions and sends them in
' one call, and DoUploadSalesTransactions runs DoUploadSalesTransactionsSub for up to four sales
' document kinds in a fixed order. Both share module state: the bStop flag, polled after DoEvents;
' RetB; and SyncIDUploadAR slots (8 for deletions, 13 and 18 for sales) that identify server sync
' records. A slot is given a final status and then zeroed, so its "> 0" guard skips any further
' update. Each function returns a Boolean and reports detail through ByRef pOutReason, and an
' empty reason on a failed step is read as a user cancel.
Option Strict Off
Option Explicit On
Imports System.Type
Imports System.Activator
Imports System.ServiceModel
Imports System.Data.SqlClient

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

    ''' <summary>
    ''' Builds its result in the function-name variable, so the Finally block can log the final
    ''' value even on an Exit Function path. Only pFromModDate is passed on to the query. Status for
    ''' the server sync record in SyncIDUploadAR(8) is set here only on cancel or query failure.
    ''' </summary>
    Private Function DoUploadDeletedTransactions(Optional pFromModDate As Date = Nothing, Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        DoUploadDeletedTransactions = True
        Dim msglog As String = "", msgCount As Integer = 0, msg As String = ""
        Dim BadCount As Integer = 0, bRetB As Boolean = False

        Common.WhereAt = "DoUploadDeletedTransactions"
        Dim pEnd As Short = 1
        ' Created before the query so DeletedTransactionQuerySub can fill it. Only this list is
        ' used afterwards; the parallel arrays below are filled and then ignored.
        Dim DeletedTrxList As New List(Of RALRIREN.DeletedRecordFromQB)
        Try
            Dim pTXNIDs() As String = Nothing
            Dim pDelTypes() As Interop.QBFC16.ENTxnDelType = Nothing
            Dim pTxnTypes() As String = Nothing
            Dim pMemos() As String = Nothing
            Dim pTxnDates() As Date = Nothing
            Dim pTimeCreateds() As Date = Nothing
            Dim pRetCount As Integer = Nothing
            ' The three empty strings and the leading Nothing are passed through unchanged. A
            ' False return with pOutReason left empty means the user stopped the query, not that
            ' it failed.
            bRetB = QBDAccess.DeletedTransactionQuerySub(Nothing, pTXNIDs, pDelTypes, pTxnTypes, pMemos, pTxnDates, pTimeCreateds, pRetCount, pOutReason, pFromModDate, "", "", "", DeletedTrxList)
            If bRetB = False Then
                If pOutReason = "" Then

                    ' Cancel is reported with an empty detail, and the slot is zeroed afterwards
                    ' so no later code reports it a second time.
                    If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(8) = 0
                Else
                    ' On a real error the full reason text is sent as the detail, without the
                    ' length cap that the sales function applies to slot 18.
                    If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(8) = 0

                End If
                DoUploadDeletedTransactions = False
                Exit Function
            End If

            ' An empty list skips the service call entirely, so msgCount stays 0 and the summary
            ' reads "Deleted Trx: 0".
            If Not DeletedTrxList Is Nothing AndAlso DeletedTrxList.Count > 0 Then
                ' The service returns IDs it could not match. These are only logged at level 5 and
                ' do not change the result, and msgCount still counts every record sent. For
                ' example, 4 sent with 1 unmatched still adds 4.
                Dim myUnmatchedIdsList As List(Of String) = client.UpdateDeletedTransactionsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, DeletedTrxList, SyncIDUploadAR(8))
                If Not myUnmatchedIdsList Is Nothing AndAlso myUnmatchedIdsList.Count > 0 Then Dim msgUnmtached = "Unmatched IDs when deleting transactions: " + String.Join(",", myUnmatchedIdsList) : fnDebug(msgUnmtached, 5, False, True, False, False, False, False, 3000000)
                msgCount += DeletedTrxList.Count
            End If


            ' Pending UI messages run first, so any change to bStop made while they run is seen by
            ' the check below.
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                DoUploadDeletedTransactions = False
                ' RetB = eRetB.Canceled is the value every cancel path in this module sets.
                RetB = eRetB.Canceled
                ' This message is later extended by the Finally block, which appends msg. On this
                ' path msg is still empty.
                pOutReason = "Get Deleted transaction into: User canceled sync"
                If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(8) = 0
                Exit Function
            End If
            ' msg is built only on the success path. For 3 records it becomes "Deleted Trx: 3",
            ' and Finally appends it to pOutReason.
            msg += "Deleted Trx: " + msgCount.ToString.Trim
            DoUploadDeletedTransactions = True
            If DoUploadDeletedTransactions = False Then pOutReason = "Uploaded failed " + msglog

        Catch ex As Exception
            DoUploadDeletedTransactions = False
            ' Err.Number and Err.Description come from the VB Err object, which a Catch block sets
            ' from the caught exception. The message, the inner exception text and the
            ' second-level inner message are added after them.
            pOutReason = "Get Deleted Transaction info Err=" + Err.Number.ToString + " " + Err.Description
            ' Building the reason text is wrapped so that a failure while formatting inner
            ' exceptions cannot escape the Catch block. Whatever was appended before such a
            ' failure is kept.
            Try
                pOutReason += ".   Message: " + ex.Message
                ' The first inner exception is added in full with ToString, which includes its
                ' stack trace. The deeper one below adds only its Message.
                pOutReason += ".  InnerException: " + If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason += ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex2 As Exception

            End Try

        Finally
            ' Finally runs on every exit, including the early cancel and failure returns, so the
            ' label always reads "Completed" and a log entry is always written.
            pOutReason += msg
            formMain.lblMsg.Text = "Doing Upload Deleted Transactions Sync Completed "
            formMain.lblMsg.Refresh()
            ' msglog is set here, after the Try body, so only these Finally log lines carry the
            ' count. For 3 records it is " Count=3".
            msglog = " Count=" + msgCount.ToString

            Dim msg1 As String = "Get Deleted transaction info Exit " & DoUploadDeletedTransactions & " " + pOutReason + msglog : fnDebug(msg1, 5, False, True, False, False, False, False, 3000000)
            msg1 = "INFO" & vbTab & vbTab & vbTab & "Upload Deleted transaction info  " & msglog
            ' Writes a tab-separated INFO line to the error log, in addition to the debug trace
            ' above.
            ErrorLogHandling.WriteLog(msg1, False, "", "", "", "", "", "", "Added")
            ' Clearing WhereAt marks that no upload step is running.
            Common.WhereAt = ""
        End Try
    End Function
    ''' <summary>
    ''' Runs the Invoices, SalesReceipts, CreditMemos and Estimates sections in that order, each
    ''' gated by its own DoUploadAR flag (19, 20, 21 and 27). After Invoices, a section also needs
    ''' SyncIDUploadAR(13) to be non-zero. A failure zeroes slot 13, so every later section is
    ''' skipped, and the result stays False because nothing sets it back to True.
    ''' </summary>
    Private Function DoUploadSalesTransactions(Optional pFromModDate As String = "", Optional pFromModTime As String = "", Optional pFromTxnDate As String = "", Optional ByRef pOutReason As String = "") As Boolean
        DoUploadSalesTransactions = True
        Dim msglog As String = "", MaxRecs As Integer = 9999, msg As String = ""
        Dim BadCount As Integer = 0, BadShipToAddresses = 0, bRetB As Boolean = False
        Dim eMailTitle As String = ""

        Common.WhereAt = "DoUploadSalesTransactions"
        Try

            ' This early cancel only sets RetB. Unlike the deleted-transaction path, it reports no
            ' status to the server.
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            If DoUploadAR(19) = True Then
                formMain.lblMsg.Text = "Doing Upload Invoices Sync "
                formMain.lblMsg.Refresh()
                '------------------------------------------------------------
                Dim msg1 As String = "UpdateInvoicesFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(13) : fnDebug(msg1, 5, False, True, False, False, False, False, 3000000)
                ' Only the Invoices section clears pOutReason before its call. The later sections
                ' pass along whatever pOutReason already holds.
                pOutReason = "" : bRetB = DoUploadSalesTransactionsSub("Invoices", pFromModDate, pFromModTime, pOutReason, eMailTitle)

                If bRetB = False Then
                    ' An empty reason after a failure is treated as a user cancel, and both sales
                    ' sync records get "User canceled sync".
                    If pOutReason = "" Then
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(13) = 0
                        ' The slot-18 detail is trimmed and capped at intSyncMessageMaxLength
                        ' characters. If the cap were 200, a 350-character reason would send its
                        ' first 200 characters and a 50-character reason would be sent whole.
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync",
                                                                                                       pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    Else
                        ' Slot 13 gets the full reason, while slot 18 below gets the trimmed,
                        ' capped copy.
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error",
                                                                                                           pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    End If
                    DoUploadSalesTransactions = False
                    ' A failure caused by stopping exits at once without setting RetB. Otherwise
                    ' the function goes on, and the later sections are skipped because slot 13 is
                    ' now 0.
                    If bStop = True Then
                        DoUploadSalesTransactions = False
                        Exit Function
                    End If
                End If

            End If
            '-------------------------------------------------------------SalesReceipts----
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            ' The Invoices section is gated only by its flag. This section also runs when flag 19
            ' is off, as long as slot 13 is still non-zero.
            If DoUploadAR(20) And SyncIDUploadAR(13) <> 0 Then
                formMain.lblMsg.Text = "Doing Upload Sales Receipts Sync "
                formMain.lblMsg.Refresh()
                '------------------------------------------------------------
                bRetB = DoUploadSalesTransactionsSub("SalesReceipts", pFromModDate, pFromModTime, pOutReason, eMailTitle)
                If bRetB = False Then
                    If pOutReason = "" Then
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync",
                                                                                                       pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    Else
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error",
                                                                                                           pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    End If
                    DoUploadSalesTransactions = False
                    If bStop = True Then
                        DoUploadSalesTransactions = False
                        Exit Function
                    End If
                End If

            End If
            '-------------------------------------------------------------CreditMemos----
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            '------------------------------------------------------------CreditMemos------
            If DoUploadAR(21) And SyncIDUploadAR(13) <> 0 Then
                formMain.lblMsg.Text = "Doing Upload Credit Memos Sync "
                formMain.lblMsg.Refresh()
                '------------------------------------------------------------
                bRetB = DoUploadSalesTransactionsSub("CreditMemos", pFromModDate, pFromModTime, pOutReason, eMailTitle)
                If bRetB = False Then
                    If pOutReason = "" Then
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync",
                                                                                                       pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    Else
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error",
                                                                                                           pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    End If
                    DoUploadSalesTransactions = False
                    If bStop = True Then
                        DoUploadSalesTransactions = False
                        Exit Function
                    End If
                End If
            End If
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            '----------------------------------------------------------- Estimates----
            If DoUploadAR(27) And SyncIDUploadAR(13) <> 0 Then
                formMain.lblMsg.Text = "Doing Upload Estimates Sync "
                formMain.lblMsg.Refresh()
                '------------------------------------------------------------
                bRetB = DoUploadSalesTransactionsSub("Estimates", pFromModDate, pFromModTime, pOutReason, eMailTitle)
                If bRetB = False Then
                    If pOutReason = "" Then
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "User canceled sync",
                                                                                                       pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    Else
                        If SyncIDUploadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                        SyncIDUploadAR(13) = 0
                        If SyncIDUploadAR(18) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error",
                                                                                                           pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        SyncIDUploadAR(18) = 0
                    End If
                    DoUploadSalesTransactions = False
                    If bStop = True Then
                        DoUploadSalesTransactions = False
                        Exit Function
                    End If
                End If

            End If
            ' These final checks set RetB to Canceled when a stop arrives after the last section,
            ' even though the uploads themselves have finished.
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
            System.Windows.Forms.Application.DoEvents()
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadSalesTransactions = False
                Exit Function
            End If
        Catch ex As Exception
            ' Unlike the deleted-transaction handler, only Err.Number and Err.Description are
            ' recorded, with no inner exception detail.
            DoUploadSalesTransactions = False
            pOutReason = "Do Upload Sales Transactions Err=" + Err.Number.ToString + " " + Err.Description
        Finally
            ' eMailTitle is filled through the section calls and is appended on every exit path,
            ' including early cancels.
            pOutReason += eMailTitle
            formMain.lblMsg.Text = "Doing Upload Sales Transactions Sync Completed "
            formMain.lblMsg.Refresh()

            ' Logs the final Boolean result and the full reason at level 5 with the same trace
            ' settings that DoUploadDeletedTransactions uses.
            Dim msg1 As String = "Do Upload Sales Transactions Exit " & DoUploadSalesTransactions & " " + pOutReason : fnDebug(msg1, 5, False, True, False, False, False, False, 3000000)
        End Try
    End Function
End Module
End Namespace
