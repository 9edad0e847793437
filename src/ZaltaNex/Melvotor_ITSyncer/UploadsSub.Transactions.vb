' Uploads transaction data in up to four stages that always run in the same order: deleted
' transactions, sales transactions (four kinds sharing one stage), sales orders, then purchase
' orders. Each stage first asks MelvotorITSync.client when it last succeeded. From that it derives
' a from-date and a due test, opens a sync status record whose id is parked in a slot of
' SyncIDUploadAR, runs the matching upload routine, then closes the record as Success or Error and
' clears the slot. Module-level fields carry state between stages, and MelvotorITSync.bStop is
' polled between steps, with DoEvents letting the form set it.
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub
    ''' <summary>
    ''' Returns True unless a stop is seen or QBOpened is False at the end. pOutReason is ByRef, so
    ''' each upload routine can write its failure text into it, and the caller sees whatever the
    ''' last step left there. A failed stage does not block the next one: it is logged and recorded,
    ''' and unless bStop is set the following stage still runs.
    ''' </summary>
    Private Function DoUploadTransactionsSub(Optional ByRef pOutReason As String = "") As Boolean
        DoUploadTransactionsSub = True
        ' The outer Catch closes status records still open, and the Finally resets the status
        ' label on every exit, including Exit Function and Exit Try.
        Try

            'DO UPLOADS
            System.Windows.Forms.Application.DoEvents()
            ' RetB = eRetB.Canceled is set on every stop exit in this function.
            If MelvotorITSync.bStop = True Then
                RetB = eRetB.Canceled
                ' Exit Function still runs the Finally below.
                DoUploadTransactionsSub = False
                Exit Function
            End If

            ' The deleted-transactions stage runs only for a partial sync ("P") with
            ' QBDAccess.QBOpened True; a full sync skips it entirely. Because the sync type is "P"
            ' throughout this block, a failed date lookup below rethrows and lands in the Catch
            ' ex1 rather than falling back.
            If gblSyncType = "P" And QBDAccess.QBOpened = True Then
                'Access QB and sync away
                ' DoUpdateDeletedTransactions
                If DoUploadAR(QBTypesEn.Deleted) = True Then
                    ' The inner Try scopes failures to this stage, so an exception here is
                    ' recorded against slot 8 and the later stages still run.
                    Try
                        System.Windows.Forms.Application.DoEvents()
                        If MelvotorITSync.bStop = True Then
                            RetB = eRetB.Canceled
                            ' GoTo leaves the Try for SkipDeletedTrans, where the stop test after
                            ' the block sets the False result.
                            GoTo SkipDeletedTrans
                        End If

                        ' Cleared so that text passed in by the caller is not sent with this
                        ' stage's status record.
                        pOutReason = ""

                        ' 1/1/1900 acts as the no-previous-sync value: the from-date is moved only
                        ' when the server returns something later, and the due test below passes
                        ' for it because 1900 plus the interval lies in the past.
                        Dim tmpDtms As DateTime = Convert.ToDateTime("1/1/1900")
                        Try
                            ' Keyed by the same stage name string that the UpdateSyncStatus calls
                            ' below use for this stage.
                            tmpDtms = MelvotorITSync.client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateDeletedTransactionsFromQB2RALRIREN")
                        Catch ex As Exception
                            ' A lookup failure is tolerated only for a full sync ("F"), which
                            ' falls back to the 1900 value; otherwise it becomes a new exception
                            ' carrying the original message.
                            If gblSyncType = "F" Then
                                tmpDtms = Convert.ToDateTime("1/1/1900")
                            Else
                                Throw New Exception("Exception when getting last sync start date: " &
                                                ex.Message)
                            End If
                        End Try
                        ' Example: a last successful start at 14:00 gives a from-date of 08:00
                        ' before ToLocalTime converts it; a value whose Kind is Unspecified is
                        ' treated as UTC by that conversion. Without a later date,
                        ' FromModDateTimeQBDtAR(Deleted) keeps the value it already held.
                        If tmpDtms > Convert.ToDateTime("1/1/1900") Then
                            ' Grab Only 
                            FromModDateTimeQBDtAR(QBTypesEn.Deleted) = tmpDtms.AddHours(-6).ToLocalTime
                        End If

                        ' Called before the interval test, which reads currentRALRIRENServerDateTime.
                        MelvotorITSync.GetRALRIRENServerCurrentDateTime()
                        ' Logs the inputs of the due test so that a skipped stage can be explained
                        ' from the debug log.
                        fnDebug("DoUploadDeletedTxnSub - dtLastSuccessfulSyncStartDateTime=" & tmpDtms.ToString & "  currentRALRIRENServerDateTime=" &
                                currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString &
                                "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" &
                                tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString)
                        ' The stage runs when the user forces it, on a full sync, or once the
                        ' interval has passed since the last successful start. Example: last start
                        ' 10:00 with an interval of 30 gives 10:30; a server time of 10:29 skips
                        ' the stage without touching any status record, and 10:30 runs it. VB Or
                        ' evaluates all three operands.
                        If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                            ' Refresh repaints the label at once, since the UI thread stays busy
                            ' with the upload and only DoEvents pumps messages.
                            formMain.lblMsg.Text = "Doing Upload " & "Deleted Trans" & " Sync "
                            formMain.lblMsg.Refresh()
                            ' Passing 0 as the id opens a new status record, and the returned id
                            ' is kept in slot 8 so the success, error and Catch paths close that
                            ' same record. Messages are trimmed and then cut to
                            ' intSyncMessageMaxLength: with a limit of 200, a 250-character reason
                            ' keeps its first 200 characters and a 50-character one is sent whole.
                            ' pOutReason was just cleared, so this message is empty.
                            SyncIDUploadAR(8) =
                                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                                                   0, "UpdateDeletedTransactionsFromQB2RALRIREN", gblSyncType,
                                                                   "", pOutReason.Trim.Substring(0,
                                                                   If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                   intSyncMessageMaxLength, pOutReason.Trim.Length)))

                            Dim booRet As Boolean = False
                            ' The routine reports its outcome through the return value and writes
                            ' its reason into pOutReason, which the status updates below send on.
                            booRet = DoUploadDeletedTransactions(
                                          FromModDateTimeQBDtAR(QBTypesEn.Deleted), "", pOutReason)
                            If booRet = False Then
                                ' A single space in pOutReason means a failure without text: it is
                                ' not logged and is reset to empty before being recorded. A reason
                                ' containing "did not find " is also kept out of the debug log,
                                ' but it is still sent with the Error status.
                                If Not pOutReason = " " AndAlso Not pOutReason.Contains("did not find ") Then
                                    fnDebug("Uploading of Deleted Transactions Failed " & pOutReason)
                                ElseIf pOutReason = " " Then
                                    pOutReason = ""
                                End If
                                ' The > 0 guard closes the record only if opening it returned a
                                ' positive id.
                                If SyncIDUploadAR(8) > 0 Then _
                                        SyncIDUploadAR(8) =
                                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                                    SyncIDUploadAR(8), "UpdateDeletedTransactionsFromQB2RALRIREN",
                                                    gblSyncType, "Error",
                                                    pOutReason.Trim.Substring(0,
                                                    If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                    intSyncMessageMaxLength, pOutReason.Trim.Length)))

                                ' Exit Try leaves only the inner Try, so control reaches
                                ' SkipDeletedTrans, and the stop test after the block then sets
                                ' RetB to Canceled and the False result.
                                If MelvotorITSync.bStop Then
                                    DoUploadTransactionsSub = False
                                    Exit Try
                                End If
                            Else
                                ' A successful run still sends the trimmed reason, so a note left
                                ' by the routine is kept on the record.
                                If SyncIDUploadAR(8) > 0 Then _
                                        SyncIDUploadAR(8) =
                                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                                        SyncIDUploadAR(8), "UpdateDeletedTransactionsFromQB2RALRIREN",
                                                        gblSyncType, "Success",
                                                        pOutReason.Trim.Substring(0,
                                                        If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                        intSyncMessageMaxLength, pOutReason.Trim.Length)))

                            End If
                            ' Cleared on both paths so the outer Catch cannot close this record a
                            ' second time.
                            SyncIDUploadAR(8) = 0

                            ' The two fnDebug calls that follow log this completion text.
                            formMain.lblMsg.Text = "Doing Upload " & "Deleted Transactions" & " Sync complete"
                            formMain.lblMsg.Refresh()
                            fnDebug(formMain.lblMsg.Text)
                            fnDebug(formMain.lblMsg.Text)

                        End If
                    Catch ex1 As Exception
                        ' Any exception in this stage, including a failed date lookup, is logged
                        ' and recorded as Error against slot 8. It is not rethrown, so the later
                        ' stages still run.
                        fnDebug("DoUploadAR(QBTypesEn.Deleted) error:  " & ex1.ToString)
                        If SyncIDUploadAR(8) > 0 Then _
                        MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8),
                                            "UpdateDeletedTransactionsFromQB2RALRIREN", gblSyncType, "Error",
                                            ex1.Message.Trim.Substring(0,
                                            If(ex1.Message.Trim.Length > intSyncMessageMaxLength,
                                            intSyncMessageMaxLength, ex1.Message.Trim.Length)))
                        SyncIDUploadAR(8) = 0
                    End Try
SkipDeletedTrans:
                End If
            End If
            ' Each DoEvents has a stop check on both sides: the first catches a stop raised during
            ' the stage just finished, the second one raised while pending messages were
            ' processed.
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If
            System.Windows.Forms.Application.DoEvents()
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If
            ' The sales stage runs when any of the four sales kinds is enabled, for both full and
            ' partial syncs. OrElse stops at the first True, while And with QBOpened evaluates
            ' both of its sides.
            If QBDAccess.QBOpened = True And (DoUploadAR(QBTypesEn.SalesTrans) = True _
                        OrElse DoUploadAR(QBTypesEn.InvoiceTypeSalesTrans) = True _
                        OrElse DoUploadAR(QBTypesEn.PaymentTypeSalesTrans) = True _
                        OrElse DoUploadAR(QBTypesEn.SalesOrderTypeSalesTrans) = True) Then
                ' DoUpdateSalesTransactions
                Try
                    System.Windows.Forms.Application.DoEvents()
                    If MelvotorITSync.bStop = True Then
                        RetB = eRetB.Canceled
                        GoTo SkipSalesTrans
                    End If

                    ' Cleared so that a reason left by the deleted stage is not carried into this
                    ' stage's records.
                    pOutReason = ""
                    Dim tmpDtms As DateTime = Convert.ToDateTime("1/1/1900")
                    Try
                        ' The same lookup as the deleted stage, under this stage's name; here a
                        ' full sync can reach the "F" fallback.
                        tmpDtms = MelvotorITSync.client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateSalesTransactionsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            tmpDtms = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " &
                                            ex.Message)
                        End If
                    End Try
                    ' Only a partial sync moves the from-dates, and a full sync keeps their
                    ' current values. All four sales kinds get the same date, six hours before the
                    ' last successful start, e.g. 14:00 gives 08:00 before ToLocalTime.
                    If gblSyncType = "P" Then
                        If tmpDtms > Convert.ToDateTime("1/1/1900") Then
                            ' Grab Only 
                            FromModDateTimeQBDtAR(QBTypesEn.SalesTrans) =
                                tmpDtms.AddHours(-6).ToLocalTime
                            FromModDateTimeQBDtAR(QBTypesEn.InvoiceTypeSalesTrans) =
                                tmpDtms.AddHours(-6).ToLocalTime
                            FromModDateTimeQBDtAR(QBTypesEn.PaymentTypeSalesTrans) =
                                tmpDtms.AddHours(-6).ToLocalTime
                            FromModDateTimeQBDtAR(QBTypesEn.SalesOrderTypeSalesTrans) =
                                tmpDtms.AddHours(-6).ToLocalTime
                        End If
                    End If

                    ' The server time is refreshed for each stage, so each due test compares
                    ' against a time read just before it.
                    MelvotorITSync.GetRALRIRENServerCurrentDateTime()
                    fnDebug("DoUploadSalesTransactions - dtLastSuccessfulSyncStartDateTime=" &
                        tmpDtms.ToString & "  currentRALRIRENServerDateTime=" &
                        currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" &
                        intPartialSyncIntervalMinutesForUploads.ToString &
                        "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" &
                        tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString)
                    ' The same due test as the deleted stage, including the user-forced override.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                        ' DoUpdateSalesTransactions
                        formMain.lblMsg.Text = "Doing Upload " & "Sales Transactions" & " Sync "
                        formMain.lblMsg.Refresh()

                        ' Both records open with an empty message. Slot 18, for linked
                        ' transactions, is opened only when SalesTransLineLinks is enabled, and it
                        ' is closed below with the same outcome as slot 13, because one upload
                        ' call covers both.
                        SyncIDUploadAR(13) =
                                        MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "", "")
                        If DoUploadAR(QBTypesEn.SalesTransLineLinks) = True Then
                            SyncIDUploadAR(18) =
                                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "", "")
                        End If
                        ' Logs the id returned for slot 13, which shows whether the record was
                        ' opened.
                        fnDebug("UpdateSalesTransactionsFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(13))

                        Dim booRet As Boolean = False

                        formMain.lblMsg.Text = "Doing Upload " & "Sales Transactions" & " Sync "
                        formMain.lblMsg.Refresh()
                        ' Only the SalesTrans from-date is passed to this call, though all four
                        ' sales from-dates are set together above and below.
                        booRet = DoUploadSalesTransactions(FromModDateTimeQBDtAR(QBTypesEn.SalesTrans), "",
                                                           "",
                                                           pOutReason)
                        If booRet = False Then
                            ' Unlike the deleted stage, a single-space reason is not reset here;
                            ' Trim reduces it to empty when it is sent with the Error status.
                            If Not pOutReason = " " Then
                                fnDebug("Upload Sales Transactions failed " & pOutReason)
                            End If
                            If SyncIDUploadAR(13) > 0 Then _
                                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                            SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN",
                                            gblSyncType, "Error",
                                            pOutReason.Trim.Substring(0,
                                            If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                            intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            If SyncIDUploadAR(18) > 0 Then _
                                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                            SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN",
                                            gblSyncType, "Error",
                                            pOutReason.Trim.Substring(0,
                                            If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                            intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            ' Exit Try leaves the stage's Try, and the stop test at SkipSalesTrans
                            ' then sets RetB and the False result.
                            If MelvotorITSync.bStop Then
                                DoUploadTransactionsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(13) > 0 Then _
                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                            SyncIDUploadAR(13), "UpdateSalesTransactionsFromQB2RALRIREN",
                                            gblSyncType, "Success",
                                            pOutReason.Trim.Substring(0,
                                            If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                            intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            ' Slot 18 is checked separately because it stays 0 when linked
                            ' transactions were not enabled.
                            If SyncIDUploadAR(18) > 0 Then _
                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                            SyncIDUploadAR(18), "UpdateSalesLinkedTransFromQB2RALRIREN",
                                            gblSyncType, "Success",
                                            pOutReason.Trim.Substring(0,
                                            If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                            intSyncMessageMaxLength, pOutReason.Trim.Length)))

                        End If
                        ' Both slots are cleared whatever the outcome; clearing slot 18 when it
                        ' was never opened just leaves it at 0.
                        SyncIDUploadAR(13) = 0
                        SyncIDUploadAR(18) = 0


                        ' Once the stage has run, success or failure, all four sales from-dates
                        ' move to ListBackSeconds before the current local time: 10:00:00 with 60
                        ' seconds gives 09:59:00. On a partial sync, the next run replaces them
                        ' from the server's last successful start if that date is later than 1900.
                        FromModDateTimeQBDtAR(QBTypesEn.SalesTrans) =
                                            DateAdd(DateInterval.Second, 0 - ListBackSeconds, Now)
                        FromModDateTimeQBDtAR(QBTypesEn.InvoiceTypeSalesTrans) =
                                            DateAdd(DateInterval.Second, 0 - ListBackSeconds, Now)
                        FromModDateTimeQBDtAR(QBTypesEn.PaymentTypeSalesTrans) =
                                            DateAdd(DateInterval.Second, 0 - ListBackSeconds, Now)
                        FromModDateTimeQBDtAR(QBTypesEn.SalesOrderTypeSalesTrans) =
                                            DateAdd(DateInterval.Second, 0 - ListBackSeconds, Now)

                        formMain.lblMsg.Text = "Doing Upload " & "Sales Transactions" & " Sync complete"
                        formMain.lblMsg.Refresh()
                        fnDebug(formMain.lblMsg.Text)
                        fnDebug(formMain.lblMsg.Text)

                    End If
                Catch ex5 As Exception
                    ' Both sales records are closed as Error and their slots cleared, and the
                    ' exception is not rethrown.
                    fnDebug("DoUploadAR(QBTypesEn.SalesTrans) error:  " & ex5.ToString)
                    If SyncIDUploadAR(13) > 0 Then _
                    MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13),
                                    "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error",
                                    ex5.Message.Trim.Substring(0,
                                    If(ex5.Message.Trim.Length > intSyncMessageMaxLength,
                                    intSyncMessageMaxLength, ex5.Message.Trim.Length)))
                    SyncIDUploadAR(13) = 0
                    If SyncIDUploadAR(18) > 0 Then _
                    MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(18),
                                    "UpdateSalesLinkedTransFromQB2RALRIREN", gblSyncType, "Error",
                                    ex5.Message.Trim.Substring(0,
                                    If(ex5.Message.Trim.Length > intSyncMessageMaxLength,
                                    intSyncMessageMaxLength,
                                    ex5.Message.Trim.Length)))
                    SyncIDUploadAR(18) = 0
                End Try
SkipSalesTrans:
                ' This point is reached by normal flow, by the GoTo on a stop and by Exit Try from
                ' the failure path, so a stop at any of those points ends the function here.
                If MelvotorITSync.bStop Then
                    RetB = eRetB.Canceled
                    DoUploadTransactionsSub = False
                    Exit Try
                End If
                System.Windows.Forms.Application.DoEvents()
                If MelvotorITSync.bStop Then
                    RetB = eRetB.Canceled
                    DoUploadTransactionsSub = False
                    Exit Try
                End If
            End If

            ' Sales orders follow the same steps as the sales stage, using slot 14 and their own
            ' stage name.
            If DoUploadAR(QBTypesEn.SalesOrders) = True And QBDAccess.QBOpened = True Then
                Try
                    System.Windows.Forms.Application.DoEvents()
                    If MelvotorITSync.bStop = True Then
                        RetB = eRetB.Canceled
                        GoTo SkipSalesOrders
                    End If

                    pOutReason = ""
                    Dim tmpDtms As DateTime = Convert.ToDateTime("1/1/1900")
                    Try
                        tmpDtms = MelvotorITSync.client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateSalesOrdersFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            tmpDtms = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " &
                                            ex.Message)
                        End If
                    End Try
                    ' As for sales, only a partial sync moves this from-date.
                    If gblSyncType = "P" Then
                        If tmpDtms > Convert.ToDateTime("1/1/1900") Then
                            ' Grab Only 
                            FromModDateTimeQBDtAR(QBTypesEn.SalesOrders) = tmpDtms.AddHours(-6).ToLocalTime
                        End If
                    End If

                    MelvotorITSync.GetRALRIRENServerCurrentDateTime()
                    fnDebug("DoUploadSalesOrdersSub - dtLastSuccessfulSyncStartDateTime=" &
                        tmpDtms.ToString & "  currentRALRIRENServerDateTime=" &
                        currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" &
                        intPartialSyncIntervalMinutesForUploads.ToString &
                        "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" &
                        tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString)
                    ' There is no booUserForcingSync term here: with a last start at 10:00 and an
                    ' interval of 30, a forced partial sync at 10:15 skips sales orders, while the
                    ' sales stage above would run.
                    If gblSyncType = ("F") Or currentRALRIRENServerDateTime >= tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                        formMain.lblMsg.Text = "Doing Upload " & "Sales Orders" & " Sync "
                        formMain.lblMsg.Refresh()

                        ' Opened with id 0 and an empty message; the returned id is closed on both
                        ' branches below and then cleared.
                        SyncIDUploadAR(14) =
                                        MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "", "")

                        Dim booRet As Boolean = False

                        booRet = DoUploadSalesOrders(FromModDateTimeQBDtAR(QBTypesEn.SalesOrders), "", "", pOutReason)
                        If booRet = False Then
                            If Not pOutReason = " " Then
                                fnDebug("Upload SalesOrders failed " & pOutReason)
                            End If
                            If SyncIDUploadAR(14) > 0 Then _
                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                      SyncIDUploadAR(14), "UpdateSalesOrdersFromQB2RALRIREN",
                                      gblSyncType, "Error",
                                      pOutReason.Trim.Substring(0,
                                      If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                      intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            If MelvotorITSync.bStop Then
                                DoUploadTransactionsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(14) > 0 Then _
                                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                          SyncIDUploadAR(14), "UpdateSalesOrdersFromQB2RALRIREN",
                                          gblSyncType, "Success",
                                          pOutReason.Trim.Substring(0,
                                          If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                          intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        ' Cleared so that the outer Catch does not close this record again.
                        SyncIDUploadAR(14) = 0

                        formMain.lblMsg.Text = "Doing Upload " & "Sales Orders" & " Sync complete"
                        formMain.lblMsg.Refresh()
                        fnDebug(formMain.lblMsg.Text)
                        fnDebug(formMain.lblMsg.Text)

                    End If
                Catch ex6 As Exception
                    ' Logged and recorded against slot 14 only, and not rethrown, so the
                    ' purchase-order stage still runs.
                    fnDebug("DoUploadAR(QBTypesEn.SalesOrders) error:  " & ex6.ToString)
                    If SyncIDUploadAR(14) > 0 Then _
                    MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(14),
                                    "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "Error",
                                    ex6.Message.Trim.Substring(0,
                                    If(ex6.Message.Trim.Length > intSyncMessageMaxLength,
                                    intSyncMessageMaxLength, ex6.Message.Trim.Length)))
                    SyncIDUploadAR(14) = 0
                End Try
SkipSalesOrders:
            End If
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If
            System.Windows.Forms.Application.DoEvents()
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If

            ' Purchase orders are the last stage and use slot 15 with their own stage name.
            If DoUploadAR(QBTypesEn.PurchaseOrders) = True And QBDAccess.QBOpened = True Then
                ' DoUpdatePurchaseOrders
                Try
                    System.Windows.Forms.Application.DoEvents()
                    If MelvotorITSync.bStop = True Then
                        RetB = eRetB.Canceled
                        GoTo SkipPurchaseOrders
                    End If
                    pOutReason = ""
                    Dim tmpDtms As DateTime = Convert.ToDateTime("1/1/1900")
                    Try
                        tmpDtms = MelvotorITSync.client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdatePurchaseOrdersFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            tmpDtms = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " &
                                            ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If tmpDtms > Convert.ToDateTime("1/1/1900") Then
                            ' Grab Only 
                            FromModDateTimeQBDtAR(QBTypesEn.PurchaseOrders) = tmpDtms.AddHours(-6).ToLocalTime
                        End If
                    End If

                    MelvotorITSync.GetRALRIRENServerCurrentDateTime()
                    fnDebug("DoUploadPurchaseOrdersSub - dtLastSuccessfulSyncStartDateTime=" &
                        tmpDtms.ToString & "  currentRALRIRENServerDateTime=" &
                        currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" &
                        intPartialSyncIntervalMinutesForUploads.ToString &
                        "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" &
                        tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString)
                    ' The same due test as sales orders, without the user-forced override.
                    If gblSyncType = ("F") Or currentRALRIRENServerDateTime >= tmpDtms.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                        ' DoUpdatePurchaseOrders
                        formMain.lblMsg.Text = "Doing Upload " & "Purchase Orders" & " Sync "
                        formMain.lblMsg.Refresh()

                        SyncIDUploadAR(15) =
                                        MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0,
                                                                           "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "", "")

                        Dim booRet As Boolean = False

                        ' Unlike the other stages, FromTxnDateTime is passed as the third
                        ' argument, so this upload also depends on that module-level value.
                        booRet = DoUploadPurchaseOrders(FromModDateTimeQBDtAR(QBTypesEn.PurchaseOrders), "", FromTxnDateTime, pOutReason)
                        If booRet = False Then
                            If Not pOutReason = " " Then
                                fnDebug("Upload PurchaseOrders failed " & pOutReason)
                            End If
                            If SyncIDUploadAR(15) > 0 Then _
                            MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                                               SyncIDUploadAR(15),
                                                               "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "Error",
                                                               pOutReason.Trim.Substring(0,
                                                               If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                               intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            If MelvotorITSync.bStop Then
                                DoUploadTransactionsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(15) > 0 Then _
                                    MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW,
                                           SyncIDUploadAR(15), "UpdatePurchaseOrdersFromQB2RALRIREN",
                                           gblSyncType, "Success",
                                           pOutReason.Trim.Substring(0,
                                           If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                           intSyncMessageMaxLength, pOutReason.Trim.Length)))
                        End If
                        ' Cleared on both paths so that the outer Catch does not close this record
                        ' again.
                        SyncIDUploadAR(15) = 0

                        formMain.lblMsg.Text = "Doing Upload " & "Purchase Orders" & " Sync complete"
                        formMain.lblMsg.Refresh()
                        fnDebug(formMain.lblMsg.Text)
                        fnDebug(formMain.lblMsg.Text)

                    End If
                Catch ex6 As Exception
                    ' Logged and recorded against slot 15 only, and not rethrown.
                    fnDebug("DoUploadAR(QBTypesEn.PurchaseOrders) error:  " & ex6.ToString)
                    If SyncIDUploadAR(15) > 0 Then _
                    MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(15),
                                    "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "Error",
                                    ex6.Message.Trim.Substring(0,
                                    If(ex6.Message.Trim.Length > intSyncMessageMaxLength,
                                    intSyncMessageMaxLength, ex6.Message.Trim.Length)))
                    SyncIDUploadAR(15) = 0
                End Try
SkipPurchaseOrders:
            End If
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If
            System.Windows.Forms.Application.DoEvents()
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If

            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If
            System.Windows.Forms.Application.DoEvents()
            If MelvotorITSync.bStop Then
                RetB = eRetB.Canceled
                DoUploadTransactionsSub = False
                Exit Try
            End If

            ' Checked after all stages: it overwrites any earlier reason with a retry message and
            ' returns False. RetB is not changed here.
            If QBOpened = False Then
                pOutReason = "Sync session failed in DoUploadTransactionsSub.  QB Open failed... try again next sync cycle"
                DoUploadTransactionsSub = False
            End If

        Catch ex As Exception
            ' VB fills the Err object when an exception is caught, so Err.Number and
            ' Err.Description describe this exception. The return value is not changed here, so it
            ' stays True unless an earlier step set it False, and pOutReason carries the error.
            pOutReason = "Do Upload Transactions Err=" & Err.Number & " " & Err.Description

            ' Closes records still open, by slot: a slot that holds 0 was never opened or has
            ' already been closed by its stage. Slots 13, 14 and 17 are checked here.
            If SyncIDUploadAR(13) > 0 Then _
                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(13),
                    "UpdateSalesTransactionsFromQB2RALRIREN", gblSyncType, "Error",
                    ex.Message.Trim.Substring(0,
                    If(ex.Message.Trim.Length > intSyncMessageMaxLength,
                    intSyncMessageMaxLength, ex.Message.Trim.Length)))

            If SyncIDUploadAR(14) > 0 Then _
                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(14),
                    "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "Error",
                    ex.Message.Trim.Substring(0,
                    If(ex.Message.Trim.Length > intSyncMessageMaxLength,
                    intSyncMessageMaxLength, ex.Message.Trim.Length)))

            If SyncIDUploadAR(17) > 0 Then _
                MelvotorITSync.client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(17),
                    "UpdateBuildAssembliesFromQB2RALRIREN", gblSyncType, "Error",
                    ex.Message.Trim.Substring(0,
                    If(ex.Message.Trim.Length > intSyncMessageMaxLength,
                    intSyncMessageMaxLength, ex.Message.Trim.Length)))


        Finally
            ' Runs on every exit path, including Exit Function, Exit Try and the outer Catch, so
            ' the label ends on this completion text.
            formMain.lblMsg.Text = "Doing Upload Transactions Completed "
            formMain.lblMsg.Refresh()
            fnDebug("Do Upload Transactions Exit ")
        End Try

    End Function

End Module
End Namespace
