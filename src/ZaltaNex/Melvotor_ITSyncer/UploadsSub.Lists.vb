Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

    ''' <summary>
    ''' Uploads each enabled list in a fixed order: deleted records, terms, sales reps, ship
    ''' methods, job types, customer types, UOM sets, customers, items, inventory sites, item sites
    ''' and price levels. The sections are independent. A failed section is logged and reported to
    ''' the server, and the next section still runs. Only bStop ends the run early, setting RetB to
    ''' 2. pOutReason returns the reason left by the last section that ran.
    ''' </summary>
    Private Function DoUploadListsSub(Optional ByRef pOutReason As String = "") As Boolean

        ' True is the default result. Only the cancel exits and a False QBOpened at the end set it
        ' to False.
        DoUploadListsSub = True

        ' The outer Try covers every section. Each section has its own Catch, so this level sees
        ' only failures outside those handlers, such as one thrown by a status update inside a
        ' section's Catch. Its Finally runs on every way out of the function, including each Exit
        ' Function used for a cancel.
        Try


            ' DoEvents lets a pending cancel click set bStop before any server call is made.
            Call Application.DoEvents()
            ' A cancel seen here, before the first section, returns False with RetB set to
            ' Canceled. No lookup, status row or upload call has been made yet, and the Finally
            ' block still writes the closing label and log line.
            If bStop = True Then
                RetB = eRetB.Canceled
                DoUploadListsSub = False
                Exit Function
            End If


            ' Deleted records are sent only on a partial sync ("P"). This section has no
            ' booUserForcingSync or full-sync bypass. Its DoUploadAR(16) flag is tested only after
            ' the last-start lookup and inside the interval check, so the lookup runs whenever a
            ' partial sync has QBOpened True.
            If gblSyncType = "P" And QBOpened = True Then
                ' Each section is wrapped in its own Try. An exception in one list is logged and
                ' written to that list's status row, then the cancel checks run and the next
                ' enabled section starts, so one bad list does not stop the others.
                Try
                    Call Application.DoEvents()
                    ' A cancel clicked during the earlier startup steps is seen here, before the
                    ' last-start lookup makes its server call.
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        ' Exit Try skips the rest of this section, and the bStop test after End
                        ' Try then leaves the function.
                        Exit Try
                    End If
                    ' Cleared so a reason from an earlier section is never written against this
                    ' one.
                    pOutReason = ""
                    ' 1/1/1900 means "no previous sync". Only a later date is treated as a real
                    ' last start.
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        ' The task name must match the one passed to UpdateSyncStatus below.
                        ' Otherwise the interval gate reads another task's history.
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateDeletedRecordsFromQB2RALRIREN")
                    Catch ex As Exception
                        ' A full sync can go on without a last-start date, so a lookup failure
                        ' falls back to the 1900 marker. Any other sync type aborts the section
                        ' through its catch.
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            ' Only the original exception's message is carried into the new
                            ' exception.
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    ' Backs the from-date up six hours before the last successful start, so
                    ' records changed up to six hours before that run are uploaded again. Example:
                    ' a last start of 14:00 gives 08:00, which ToLocalTime then converts. With the
                    ' 1900 marker the existing from-date is kept.
                    If dtTemp > Convert.ToDateTime("1/1/1900") Then
                        ' Slot 16 is overwritten before the DoUploadAR(16) flag and the interval
                        ' are checked, so the from-date changes even when the upload is then
                        ' skipped. The value it replaces is the Now minus ListBackSeconds mark
                        ' left by the previous run. That mark survives only when the server has no
                        ' start later than 1900. DateTime.ToLocalTime returns a value already
                        ' marked Local unchanged and treats a value of unspecified kind as UTC.
                        FromModDateTimeQBDtAR(16) = dtTemp.AddHours(-6.0).ToLocalTime
                    End If
                    ' Refreshes currentRALRIRENServerDateTime, so both sides of the interval
                    ' comparison come from the server rather than the local clock.
                    GetRALRIRENServerCurrentDateTime()
                    ' The line records the raw last start, the server time, the interval and the
                    ' threshold. The threshold is built from the unshifted last start, not from
                    ' the six-hour-earlier from-date, so the gate and the from-date use different
                    ' times.
                    Dim outstring As String = "UpdateDeletedRecordsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' Interval gate. Example: with a last start of 09:00 and
                    ' intPartialSyncIntervalMinutesForUploads = 60, the section runs only when
                    ' server time is 10:00 or later. The 1900 marker always passes.
                    If currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        ' With the flag off, the section stops here. No status row is opened and
                        ' nothing is uploaded, and the from-date keeps the value just taken from
                        ' the server.
                        If DoUploadAR(16) = True Then
                            ' The label changes only once both the gate and the flag have passed.
                            ' A skipped section therefore leaves the previous section's text on
                            ' screen.
                            formMain.lblMsg.Text = "Doing Deleted Records Sync "
                            ' Refresh repaints the label at once, so the new text is visible
                            ' before the status call and the upload that follow.
                            formMain.lblMsg.Refresh()
                            ' Passing 0 opens a new status row for this task. The returned id is
                            ' kept so the outcome can be written onto that same row.
                            SyncIDUploadAR(8) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "", "")
                            Dim bSuccess As Boolean = False

                            ' The callee fills pOutReason, and that text becomes the status
                            ' message below.
                            bSuccess = DoUploadDeletedListSub(FromModDateTimeQBDtAR(16), "", pOutReason)

                            ' Both branches close the status row held in SyncIDUploadAR(8). A
                            ' failure without a cancel falls through to the same slot reset and
                            ' from-date advance as a success, so the next run does not resend this
                            ' window.
                            If bSuccess = False Then
                                ' A reason that is a single space, or that contains "No Deleted",
                                ' is not logged. The status row is still marked "Error".
                                If Not pOutReason = " " AndAlso Not pOutReason.Contains("No Deleted") Then
                                    Call fnDebug("Upload Deleted Lists failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                                End If
                                ' An id of 0 or less means no row was opened, so there is nothing
                                ' to update.
                                If SyncIDUploadAR(8) > 0 Then
                                    ' The reason is trimmed and capped at intSyncMessageMaxLength.
                                    ' Example: a 350-character reason with a limit of 200 sends
                                    ' the first 200 characters.
                                    client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                                End If
                                ' On cancel, the slot reset and from-date advance below are
                                ' skipped.
                                If bStop Then
                                    ' The False result is returned by the bStop test after End
                                    ' Try, which also sets RetB to Canceled. Exit Try skips the
                                    ' slot reset and the from-date advance, so slot 16 keeps the
                                    ' date it had before this run's upload.
                                    DoUploadListsSub = False
                                    Exit Try
                                End If
                            Else
                                ' On success the row is marked "Success" with the callee's reason
                                ' text, trimmed and capped at intSyncMessageMaxLength. An empty
                                ' reason sends an empty message.
                                If SyncIDUploadAR(8) > 0 Then
                                    client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                                End If
                            End If
                            ' Cleared before the later steps that could throw. This keeps the
                            ' catch from overwriting a recorded Success or Error with a second
                            ' status.
                            SyncIDUploadAR(8) = 0
                            ' Moves the from-date to just before now. Example: ListBackSeconds =
                            ' 30 at 12:00:00 gives 11:59:30. This happens after success and after
                            ' a non-cancel failure.
                            FromModDateTimeQBDtAR(16) = Now.AddSeconds(-ListBackSeconds)
                            ' Below verbosity 3 the label keeps its starting text, and that text
                            ' is what the next log line records.
                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                formMain.lblMsg.Text = "Doing Upload Deleted Lists Sync Complete"
                                formMain.lblMsg.Refresh()
                            End If
                            ' The label is logged on both outcomes. After a failure it still reads
                            ' "Complete" at verbosity Debug and above, because this section never
                            ' writes failure text to the label. The failure reason appears only in
                            ' the earlier log line and on the Error row.
                            Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        End If
                    End If
                Catch ex As Exception
                    ' ex.ToString puts the exception type, message and stack trace in the debug
                    ' log, while the status row below gets only the trimmed and capped ex.Message.
                    Call fnDebug("DoUploadAR(QBTypesEn.DeletedLists) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    ' Only a row this section opened (id above 0) is closed with the exception
                    ' message. A failed last-start lookup happens before this section opens its
                    ' row.
                    If SyncIDUploadAR(8) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    ' The slot is zeroed even when no row was open, so the next run of this
                    ' section does not write onto an old id. The from-date is not moved to Now
                    ' minus ListBackSeconds on this path.
                    SyncIDUploadAR(8) = 0
                End Try
                ' The first check catches a cancel raised while the section ran. The second, after
                ' DoEvents, catches a click that was still queued.
                If bStop = True Then
                    ' This test returns on a cancel that happened inside the section, including an
                    ' Exit Try taken at the section's start or after a canceled upload. RetB is
                    ' set here too, so every cancel exit leaves it at Canceled.
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                ' The second DoEvents lets a cancel click queued during the section's last steps
                ' set bStop before the next section begins.
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' QBOpened is checked again for every section, not once for the whole run.
            If DoUploadAR(6) = True And QBOpened = True Then
                ' Terms follow the shared section pattern: clear the reason, look up the last
                ' successful start for the task, shift the from-date on a partial sync, apply the
                ' interval gate, open a status row, upload, close the row and advance the
                ' from-date. Unlike deleted records, the flag is tested before any server call, so
                ' a disabled list makes no lookup at all.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        ' Exit Try jumps past End Try, where the bStop test ends the function with
                        ' a False result.
                        Exit Try
                    End If
                    ' Cleared so that DoUploadTermsSub starts with an empty reason and no text
                    ' left over from the deleted-records section can reach the terms row.
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        ' Outside a full sync, a failure here is rethrown as a new exception and
                        ' caught by this section's Catch. The terms upload is then skipped for
                        ' this run and the error is logged.
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdatePaymentTermsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            ' A full sync keeps the 1900 marker and still uploads, because a full
                            ' sync bypasses the interval gate below.
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    ' Only a partial sync takes its from-date from the server. A full sync keeps
                    ' the value already in FromModDateTimeQBDtAR(6).
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last successful start of 21:15 sets slot 6 to 15:15
                            ' before the local-time conversion. A result at or before the 1900
                            ' marker leaves the slot as the previous run left it.
                            FromModDateTimeQBDtAR(6) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    ' Each section refreshes currentRALRIRENServerDateTime for itself, so the gate
                    ' compares against server time taken just before this section rather than at
                    ' the start of the whole run.
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdatePaymentTermsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' booUserForcingSync or a full sync skips the interval check. Otherwise this
                    ' is the same server-time gate as above.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        ' Reached only when the sync is forced, full or past the interval, so the
                        ' label change and the status row mean the terms upload really starts.
                        formMain.lblMsg.Text = "Doing Upload Terms Sync "
                        formMain.lblMsg.Refresh()
                        ' Status ids have their own slot numbering. Terms keep their id in
                        ' SyncIDUploadAR(7), while the flag and from-date use slot 6. Keep each
                        ' section's pairing when editing.
                        SyncIDUploadAR(7) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "", "")
                        ' The logged id ties later log lines to the server row. An id of 0 or less
                        ' means none of the row updates below are sent.
                        outstring = "UpdatePaymentTermsFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(7)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' The from-date in slot 6 and an empty from-time go to the terms upload.
                        ' The text it returns in pOutReason serves as both the log message and the
                        ' status message.
                        bSuccess = DoUploadTermsSub(FromModDateTimeQBDtAR(6), "", pOutReason)

                        ' On failure the reason is logged unless it is a single space and the row
                        ' is marked "Error". The section then either ends on a cancel or goes on
                        ' to the shared reset and from-date advance.
                        If bSuccess = False Then
                            ' A reason of a single space is not logged. The status row is still
                            ' marked "Error".
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload Terms failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(7) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            ' On cancel the from-date is not advanced, so it stays where it was
                            ' for the next run.
                            If bStop Then
                                ' Returned to the caller through the bStop test after End Try,
                                ' which sets RetB to Canceled. SyncIDUploadAR(7) keeps its value
                                ' on this path because the reset that follows the branches is
                                ' skipped.
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(7) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        ' Zeroed before the from-date, label and log steps, so an exception from
                        ' those steps reaches the Catch with no id and the row keeps the status
                        ' already written to it.
                        SyncIDUploadAR(7) = 0
                        ' Advanced after success or a non-cancel failure. A partial sync replaces
                        ' it from the server date at its next run.
                        FromModDateTimeQBDtAR(6) = Now.AddSeconds(-ListBackSeconds)
                        ' "Complete" is written after both outcomes, so after a failure the label
                        ' and the log line that follows still read "Complete". The failure itself
                        ' was logged in the branch above.
                        formMain.lblMsg.Text = "Doing Upload Terms Sync Complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' Also reached when the last-start lookup throws outside a full sync. That
                    ' message is logged here.
                    Call fnDebug("DoUploadAR(QBTypesEn.Terms) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    ' The row is updated here only while slot 7 holds a positive id, which lasts
                    ' from the row's opening until the reset after its final status.
                    If SyncIDUploadAR(7) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    ' On this path slot 6 keeps the value it had when the exception happened. On a
                    ' partial sync that may already be the server-derived from-date.
                    SyncIDUploadAR(7) = 0
                End Try
                ' These are the same two cancel checks used after every section. Either one
                ' returns False with RetB Canceled and skips every later list.
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Sales reps use flag and from-date slot 5 but status id slot 3.
            If DoUploadAR(5) = True And QBOpened = True Then
                ' Sales reps repeat the pattern with task "UpdateSalesRepsFromQB2RALRIREN",
                ' from-date slot 5 and status slot 3. On failure they also put the reason on the
                ' label.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateSalesRepsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    ' A full sync leaves FromModDateTimeQBDtAR(5) as it is.
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 03:00 gives a from-date of 21:00 on the
                            ' previous day, so the six-hour overlap can cross midnight.
                            FromModDateTimeQBDtAR(5) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateSalesRepsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' Or evaluates all three operands, so the threshold comparison is computed
                    ' even for a forced or full sync, and only the combined result matters.
                    ' Example: intPartialSyncIntervalMinutesForUploads = 0 lets every partial run
                    ' pass.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload Sales Reps Sync "
                        formMain.lblMsg.Refresh()
                        ' Slot 3 holds the sales reps row id from here until the reset after its
                        ' final status.
                        SyncIDUploadAR(3) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateSalesRepsFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(3)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' The section result comes only from the return value. pOutReason is used
                        ' for messages only.
                        bSuccess = DoUploadSalesRepsSub(FromModDateTimeQBDtAR(5), "", pOutReason)

                        ' Failure path: log, mark the row "Error", show the reason on the label,
                        ' then either leave on a cancel or fall through to the reset and the
                        ' advance.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload Sales Reps failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(3) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If

                            ' The failure reason goes on the label, and the label is logged again
                            ' at the end of the section. On failure the reason therefore appears
                            ' in two log lines.
                            formMain.lblMsg.Text = "Doing Upload SalesReps Sync had a problem: " & pOutReason
                            formMain.lblMsg.Refresh()
                            ' A cancel leaves with the problem text still on the label. The
                            ' Finally block later replaces it with the closing text.
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(3) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            ' On success the label shows "Complete", and that text is logged by
                            ' the shared call after the branches.
                            formMain.lblMsg.Text = "Doing Upload SalesReps Sync Complete"
                            formMain.lblMsg.Refresh()
                        End If
                        ' Reset on both outcomes so a later exception in this section cannot reuse
                        ' the id.
                        SyncIDUploadAR(3) = 0
                        ' Example: ListBackSeconds = 120 at 16:45:00 stores 16:43:00. This value
                        ' comes from the local clock, unlike the server-based value a partial sync
                        ' sets before the gate.
                        FromModDateTimeQBDtAR(5) = Now.AddSeconds(-ListBackSeconds)
                        ' Logs whichever label text the branches set: the problem text with the
                        ' reason after a failure, or "Complete" after a success.
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' The log names the section, so exceptions from different lists can be told
                    ' apart in the debug output.
                    Call fnDebug("DoUploadAR(QBTypesEn.SalesReps) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(3) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    ' Slot 3 is cleared whether or not a row was open. The from-date in slot 5 is
                    ' left as it was when the exception occurred.
                    SyncIDUploadAR(3) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Ship methods use flag and from-date slot 7 but status id slot 4.
            If DoUploadAR(7) = True And QBOpened = True Then
                ' Ship methods use task "UpdateShipMethodsFromQB2RALRIREN", flag and from-date
                ' slot 7, and status slot 4. The label gets failure text here too, but it is
                ' logged only on success.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateShipMethodsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 10:00 sets slot 7 to 04:00 before
                            ' conversion. That is six hours before the earlier run began, not six
                            ' hours before now.
                            FromModDateTimeQBDtAR(7) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateShipMethodsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' A forced sync runs this section even inside the interval. On a partial sync,
                    ' though, the from-date has already been taken from the server above, so
                    ' forcing does not widen the date range.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload ShipMethods Sync "
                        formMain.lblMsg.Refresh()
                        ' Opened with id 0. The returned id in slot 4 is the one every later
                        ' update for this row uses.
                        SyncIDUploadAR(4) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateShipMethodsFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(4)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' Receives slot 7's from-date and an empty from-time. The reason text
                        ' comes back through pOutReason.
                        bSuccess = DoUploadShipMethodsSub(FromModDateTimeQBDtAR(7), "", pOutReason)

                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload Ship Methods failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(4) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If

                            ' The failure text stays on the label. Unlike in sales reps, it is not
                            ' logged a second time, because the label is logged only on success.
                            formMain.lblMsg.Text = "Doing Upload ShipMethods Sync had a problem: " & pOutReason
                            ' The problem text stays on screen until the next section or the
                            ' Finally block replaces the label.
                            formMain.lblMsg.Refresh()
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(4) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            formMain.lblMsg.Text = "Doing Upload ShipMethods Sync Complete"
                            formMain.lblMsg.Refresh()
                            ' On failure the reason was already logged with the "Upload Ship
                            ' Methods failed" prefix, so each outcome produces one log line here.
                            Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        End If
                        ' Reset after both outcomes and before the from-date advance, so an
                        ' exception from the advance finds no open id.
                        SyncIDUploadAR(4) = 0
                        ' Advanced after success or a non-cancel failure, the same as the other
                        ' sections.
                        FromModDateTimeQBDtAR(7) = Now.AddSeconds(-ListBackSeconds)
                    End If
                Catch ex As Exception
                    ' After an exception neither the row reset nor the advance in the try body
                    ' ran, so slot 7 keeps its earlier from-date.
                    Call fnDebug("DoUploadAR(QBTypesEn.ShipMethods) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(4) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(4) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Job types use flag and from-date slot 14 but status id slot 6.
            If DoUploadAR(14) = True And QBOpened = True Then
                ' Job types use task "UpdateJobTypesFromQB2RALRIREN", flag and from-date slot 14,
                ' and status slot 6. Slot 6 is also read and written by DoUploadJobTypesSub, which
                ' reports on this row itself.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateJobTypesFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Inside DoUploadJobTypesSub this date is used only for a partial
                            ' sync. On a full sync that function passes Date.MinValue to the fetch
                            ' and ignores the from-date.
                            FromModDateTimeQBDtAR(14) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateJobTypesFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' The same bypass and gate as the sections above. A partial, unforced sync
                    ' runs only once the interval has passed on the server clock.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload JobTypes Sync "
                        formMain.lblMsg.Refresh()
                        ' DoUploadJobTypesSub reads the id stored in slot 6. It sends its own
                        ' cancel, error or closing status for this row, then sets slot 6 to 0 in
                        ' its Finally block.
                        SyncIDUploadAR(6) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateJobTypesFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateJobTypesFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(6)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' pOutReason is empty going in, so a failed fetch inside
                        ' DoUploadJobTypesSub takes its user-cancel branch and returns False with
                        ' an empty reason. On success the reason comes back holding the count
                        ' text, for example "JobTypes: 12", or "JobTypes: 0" when nothing was
                        ' fetched.
                        bSuccess = DoUploadJobTypesSub(FromModDateTimeQBDtAR(14), "", pOutReason)

                        ' When DoUploadJobTypesSub returns normally, slot 6 is already 0. The
                        ' Error and Success updates in both branches are then skipped, and the row
                        ' keeps the status the callee sent.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload JobTypes failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(6) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If

                            ' The label shows the reason so the user sees which list failed. The
                            ' run still goes on to the next section.
                            formMain.lblMsg.Text = "Doing Upload JobTypes Sync had a problem: " & pOutReason
                            formMain.lblMsg.Refresh()
                            ' A cancel noticed inside DoUploadJobTypesSub sets RetB, returns False
                            ' and leaves bStop set, so it ends the run here as well.
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(6) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            ' Shown only on success. After a failure the label keeps the problem
                            ' text until the next section changes it.
                            formMain.lblMsg.Text = "Doing Upload JobTypes Sync Complete"
                            formMain.lblMsg.Refresh()
                            Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        End If
                        SyncIDUploadAR(6) = 0
                        ' Advanced after success and after any failure that was not a cancel,
                        ' including a failed fetch. The next full or unshifted run starts from
                        ' this point.
                        FromModDateTimeQBDtAR(14) = Now.AddSeconds(-ListBackSeconds)
                    End If
                Catch ex As Exception
                    ' Reached by the rethrown lookup failure and by any exception
                    ' DoUploadJobTypesSub did not handle itself, such as one raised by a status
                    ' update in its Finally block.
                    Call fnDebug("DoUploadAR(QBTypesEn.JobTypes) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    ' After such an exception slot 6 may still hold the id, so the row is closed
                    ' here with the exception message.
                    If SyncIDUploadAR(6) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(6) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Customer types use flag and from-date slot 13 but status id slot 5.
            If DoUploadAR(13) = True And QBOpened = True Then
                ' Customer types use task "UpdateCustomerTypesFromQB2RALRIREN", flag and from-date
                ' slot 13, and status slot 5. DoUploadCustomerTypesSub shares slot 5 the way the
                ' job type upload shares slot 6.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateCustomerTypesFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 12:30 sets slot 13 to 06:30. The callee
                            ' uses that date only when gblSyncType is not "F".
                            FromModDateTimeQBDtAR(13) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateCustomerTypesFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload CustomerTypes Sync "
                        formMain.lblMsg.Refresh()
                        ' The status row is opened only after the gate passes, so a skipped
                        ' section leaves no row on the server.
                        SyncIDUploadAR(5) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateCustomerTypesFromQB2RALRIREN", gblSyncType, "", "")
                        ' The logged id matches the one DoUploadCustomerTypesSub finds in slot 5
                        ' when it reports.
                        outstring = "UpdateCustomerTypesFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(5)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' DoUploadCustomerTypesSub reports every outcome on the row itself and
                        ' zeroes slot 5 before returning. After a normal return, the row updates
                        ' that follow are therefore skipped.
                        bSuccess = DoUploadCustomerTypesSub(FromModDateTimeQBDtAR(13), "", pOutReason)

                        ' A False result covers a failed fetch, a rejected upload, a cancel and a
                        ' caught exception inside the callee. Only the cancel case also sets
                        ' bStop.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload CustomerTypes failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(5) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If

                            ' With an empty reason, as after a failed fetch, the label ends with
                            ' "had a problem: " and no text after it.
                            formMain.lblMsg.Text = "Doing Upload CustomerTypes Sync had a problem: " & pOutReason
                            formMain.lblMsg.Refresh()
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            ' Reached only if slot 5 still holds a positive id after a successful
                            ' return.
                            If SyncIDUploadAR(5) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            formMain.lblMsg.Text = "Doing Upload CustomerTypes Sync Complete"
                            formMain.lblMsg.Refresh()
                            Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        End If
                        SyncIDUploadAR(5) = 0
                        ' The same advance as the other sections, using slot 13 and the local
                        ' clock.
                        FromModDateTimeQBDtAR(13) = Now.AddSeconds(-ListBackSeconds)
                    End If
                Catch ex As Exception
                    ' Besides the rethrown lookup failure, this catches exceptions that escaped
                    ' DoUploadCustomerTypesSub, for example from a status call in its Finally
                    ' block.
                    Call fnDebug("DoUploadAR(QBTypesEn.CustomerTypes) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(5) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(5) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' UOM sets use slot 10 for the flag, the from-date and the status id.
            If DoUploadAR(10) = True And QBOpened = True Then
                ' DoUploadUOMsSub uploads sets and units in one call. Like the job and customer
                ' type uploads, it reads slot 10, reports on the row and clears slot 10 before
                ' returning.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        ' The task name here is "UpdateUOMSetsFromQB2RALRIREN", and the same name
                        ' is used for the status row below.
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateUOMSetsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 18:00 sets slot 10 to 12:00. The sets and
                            ' units fetch uses this date only on a partial sync.
                            FromModDateTimeQBDtAR(10) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateUOMSetsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload UOMs Sync "
                        formMain.lblMsg.Refresh()
                        ' The row opened here is the one DoUploadUOMsSub reports on. Its closing
                        ' message counts sets only.
                        SyncIDUploadAR(10) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateUOMSetsFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateUOMSetsFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(10)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' On success pOutReason comes back as "UOMs: n", where n is the number of
                        ' sets fetched; units are not counted. If no sets were fetched, nothing is
                        ' uploaded and n is 0.
                        bSuccess = DoUploadUOMsSub(FromModDateTimeQBDtAR(10), "", pOutReason)

                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload UOMs failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            ' After a normal return slot 10 is 0, so this update is skipped and
                            ' the row keeps the callee's status.
                            If SyncIDUploadAR(10) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If

                            ' Visible until the next section sets the label. The same reason was
                            ' logged just before.
                            formMain.lblMsg.Text = "Doing Upload UOMs Sync had a problem: " & pOutReason
                            formMain.lblMsg.Refresh()
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(10) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            formMain.lblMsg.Text = "Doing Upload UOMs Sync Complete"
                            formMain.lblMsg.Refresh()
                            Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        End If
                        SyncIDUploadAR(10) = 0
                        ' Advanced even when the upload was rejected, so the next run does not
                        ' resend that window unless a partial sync resets slot 10 from the server.
                        FromModDateTimeQBDtAR(10) = Now.AddSeconds(-ListBackSeconds)
                    End If
                Catch ex As Exception
                    ' Closes the row with ex.Message only if slot 10 still holds a positive id
                    ' when the exception arrives.
                    Call fnDebug("DoUploadAR(QBTypesEn.UOMs) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(10) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(10) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Customers use slot 0 for the flag, the from-date and the status id.
            If DoUploadAR(0) = True And QBOpened = True Then
                ' Customers use task "UpdateCustomersFromQB2RALRIREN" and slot 0 for everything.
                ' This section puts no failure text on the label.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateCustomersFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 07:45 sets slot 0 to 01:45. A forced
                            ' partial sync still uses this shifted date.
                            FromModDateTimeQBDtAR(0) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateCustomersFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' A partial, unforced run within the interval skips customers entirely: no
                    ' label change, no row and no from-date advance.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                        formMain.lblMsg.Text = "Doing Upload Customers Sync "
                        formMain.lblMsg.Refresh()
                        ' Slot 0 holds the customers row id until the reset after its final
                        ' status.
                        SyncIDUploadAR(0) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateCustomersFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateCustomersFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(0)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' A False result is reported as "Error" but does not stop the run unless
                        ' bStop is also set.
                        bSuccess = DoUploadCustomersSub(FromModDateTimeQBDtAR(0), "", pOutReason)

                        ' A failed customer upload is logged and marked "Error". The run goes on
                        ' to items unless bStop is set.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload Customers failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(0) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(0), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(0) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(0), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        ' Zeroed after the final status, before the from-date advance and the
                        ' label updates.
                        SyncIDUploadAR(0) = 0
                        FromModDateTimeQBDtAR(0) = Now.AddSeconds(-ListBackSeconds)
                        ' "Complete" is shown and logged after both outcomes. A failure is visible
                        ' only in the earlier log line and on the Error row.
                        formMain.lblMsg.Text = "Doing Upload Customers Sync Complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' The exception text goes to the log in full and to the row, if one is open,
                    ' trimmed and capped.
                    Call fnDebug("DoUploadAR(QBTypesEn.Customers) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(0) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(0), "UpdateCustomersFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(0) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Items use slot 1 for the flag, the from-date and the status id.
            If DoUploadAR(1) = True And QBOpened = True Then
                ' Items use task "UpdateItemsFromQB2RALRIREN" and slot 1 for the flag, the
                ' from-date and the status id. They run after customers and before inventory
                ' sites.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateItemsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 23:00 sets slot 1 to 17:00 the same day,
                            ' before local conversion.
                            FromModDateTimeQBDtAR(1) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateItemsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' The item upload runs when any of the three conditions holds. A full sync
                    ' always passes.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then
                        formMain.lblMsg.Text = "Doing Upload Items Sync "
                        formMain.lblMsg.Refresh()
                        ' Opened with id 0. Slot 1 keeps the returned id until the final status is
                        ' written.
                        SyncIDUploadAR(1) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateItemsFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateItemsFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(1)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' pOutReason was cleared at the start of this section, so any text here
                        ' comes from the item upload.
                        bSuccess = DoUploadItemsSub(FromModDateTimeQBDtAR(1), "", pOutReason)

                        ' On failure the reason is logged with the "Upload Items Failed" prefix
                        ' unless it is a single space, and the row gets the trimmed, capped
                        ' reason.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload Items Failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(1) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(1), "UpdateItemsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(1) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(1), "UpdateItemsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        SyncIDUploadAR(1) = 0
                        FromModDateTimeQBDtAR(1) = Now.AddSeconds(-ListBackSeconds)
                        ' As in the customers section, the label says "Complete" after both
                        ' outcomes.
                        formMain.lblMsg.Text = "Doing Upload Items Sync Complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' A failure before the row opened is logged here. The row update runs only if
                    ' slot 1 is positive.
                    Call fnDebug("DoUploadAR(QBTypesEn.Items) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(1) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(1), "UpdateItemsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(1) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Inventory sites use flag and from-date slot 3 but status id slot 19.
            If DoUploadAR(3) = True And QBOpened = True Then
                ' Inventory sites use task "UpdateInventorySitesFromQB2RALRIREN", flag and
                ' from-date slot 3, and status slot 19.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateInventorySitesFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 05:00 sets slot 3 to 23:00 on the previous
                            ' day.
                            FromModDateTimeQBDtAR(3) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateInventorySitesFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    ' Same gate as the other sections. The threshold comes from the raw last start
                    ' plus intPartialSyncIntervalMinutesForUploads.
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload Inventory Sites Sync "
                        formMain.lblMsg.Refresh()
                        ' The id stored in slot 19 must be the one passed to both the Error and
                        ' Success updates below.
                        SyncIDUploadAR(19) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateInventorySitesFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(19)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' Receives slot 3's from-date and an empty from-time. The result decides
                        ' which status the row gets.
                        bSuccess = DoUploadInventorySitesSub(FromModDateTimeQBDtAR(3), "", pOutReason)

                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload InventorySites failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            ' The Error message is the callee's reason, trimmed and cut to
                            ' intSyncMessageMaxLength characters.
                            If SyncIDUploadAR(19) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(19), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(19) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(19), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        SyncIDUploadAR(19) = 0
                        ' Example: ListBackSeconds = 60 at 09:00:00 stores 08:59:00 in slot 3.
                        FromModDateTimeQBDtAR(3) = Now.AddSeconds(-ListBackSeconds)
                        formMain.lblMsg.Text = "Doing Upload Inventory Sites Sync complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' Slot 19 is closed with the exception message only while it still holds a row
                    ' id.
                    Call fnDebug("DoUploadAR(QBTypesEn.InventorySites) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(19) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(19), "UpdateInventorySitesFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(19) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Item sites use flag and from-date slot 4 but status id slot 20.
            If DoUploadAR(4) = True And QBOpened = True Then
                ' Item sites use task "UpdateItemSitesFromQB2RALRIREN", flag and from-date slot 4,
                ' and status slot 20.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdateItemSitesFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 13:20 sets slot 4 to 07:20 before local
                            ' conversion.
                            FromModDateTimeQBDtAR(4) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdateItemSitesFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload Item Sites Sync "
                        formMain.lblMsg.Refresh()
                        ' Slot 20 holds the item sites row id until the reset after its final
                        ' status.
                        SyncIDUploadAR(20) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdateItemSitesFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(20)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' Item sites run after inventory sites in this order.
                        bSuccess = DoUploadItemSitesSub(FromModDateTimeQBDtAR(4), "", pOutReason)

                        ' A failed item sites upload does not stop price levels unless bStop is
                        ' set.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload ItemSites failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(20) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(20), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(20) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(20), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        SyncIDUploadAR(20) = 0
                        ' Advanced with the local clock after success and after any failure that
                        ' was not a cancel.
                        FromModDateTimeQBDtAR(4) = Now.AddSeconds(-ListBackSeconds)
                        formMain.lblMsg.Text = "Doing Upload Item Sites Sync complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' The log and the row both name item sites, so this error can be told apart
                    ' from the inventory sites one.
                    Call fnDebug("DoUploadAR(QBTypesEn.ItemSites) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(20) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(20), "UpdateItemSitesFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(20) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' Price levels use flag and from-date slot 9 but status id slot 2.
            If DoUploadAR(9) = True And QBOpened = True Then
                ' Price levels are the last section. They use task
                ' "UpdatePriceLevelsFromQB2RALRIREN", flag and from-date slot 9, and status slot
                ' 2.
                Try
                    Call Application.DoEvents()
                    If bStop = True Then
                        RetB = eRetB.Canceled
                        Exit Try
                    End If
                    pOutReason = ""
                    Dim dtTemp As Date = Convert.ToDateTime("1/1/1900")
                    Try
                        dtTemp = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "UpdatePriceLevelsFromQB2RALRIREN")
                    Catch ex As Exception
                        If gblSyncType = "F" Then
                            dtTemp = Convert.ToDateTime("1/1/1900")
                        Else
                            Throw New Exception("Exception when getting last sync start date: " & ex.Message)
                        End If
                    End Try
                    If gblSyncType = "P" Then
                        If dtTemp > Convert.ToDateTime("1/1/1900") Then
                            ' Example: a last start of 11:10 sets slot 9 to 05:10. A full sync
                            ' keeps slot 9 unchanged.
                            FromModDateTimeQBDtAR(9) = dtTemp.AddHours(-6.0).ToLocalTime
                        End If
                    End If
                    GetRALRIRENServerCurrentDateTime()
                    Dim outstring As String = "UpdatePriceLevelsFromQB2RALRIREN - dtLastSuccessfulSyncStartDateTime=" & dtTemp.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForUploads=" & intPartialSyncIntervalMinutesForUploads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForUploads)=" & dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads).ToString
                    Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                    If booUserForcingSync = True Or gblSyncType = "F" Or currentRALRIRENServerDateTime >= dtTemp.AddMinutes(intPartialSyncIntervalMinutesForUploads) Then

                        formMain.lblMsg.Text = "Doing Upload Price Levels Sync "
                        formMain.lblMsg.Refresh()
                        ' Passing 0 opens a row, and the returned id is reused for the final
                        ' status.
                        SyncIDUploadAR(2) = client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "", "")
                        outstring = "UpdatePriceLevelsFromQB2RALRIREN Update Sync Status Set " & SyncIDUploadAR(2)
                        Call fnDebug(outstring, 5, False, True, False, False, False, False, 3000000)
                        Dim bSuccess As Boolean = False

                        ' The price level upload gets slot 9's from-date. Its reason text becomes
                        ' the log and status message.
                        bSuccess = DoUploadPriceLevelsSub(FromModDateTimeQBDtAR(9), "", pOutReason)

                        ' On failure the row is marked "Error". The run then reaches the final
                        ' QBOpened test, because no section follows.
                        If bSuccess = False Then
                            If Not pOutReason = " " Then
                                Call fnDebug("Upload PriceLevels failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                            End If
                            If SyncIDUploadAR(2) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "Error", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                            If bStop Then
                                DoUploadListsSub = False
                                Exit Try
                            End If
                        Else
                            If SyncIDUploadAR(2) > 0 Then
                                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "Success", Left(pOutReason.Trim, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                            End If
                        End If
                        SyncIDUploadAR(2) = 0
                        ' Advanced after the final status has been written, using Now minus
                        ' ListBackSeconds.
                        FromModDateTimeQBDtAR(9) = Now.AddSeconds(-ListBackSeconds)
                        formMain.lblMsg.Text = "Doing Upload Price Levels Sync complete"
                        formMain.lblMsg.Refresh()
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                        Call fnDebug(formMain.lblMsg.Text, 5, False, True, False, False, False, False, 3000000)
                    End If
                Catch ex As Exception
                    ' An exception here is reported on slot 2's row if one is open. The function
                    ' then goes on to the closing checks.
                    Call fnDebug("DoUploadAR(QBTypesEn.PriceLevels) error:  " & ex.ToString, 5, False, True, False, False, False, False, 3000000)
                    If SyncIDUploadAR(2) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "Error", Left(ex.Message.Trim, If(ex.Message.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, ex.Message.Trim.Length)))
                    End If
                    SyncIDUploadAR(2) = 0
                End Try
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
                ' The cancel checks still run after the last section, so a cancel clicked during
                ' price levels returns False before the QBOpened test.
                Call Application.DoEvents()
                If bStop = True Then
                    RetB = eRetB.Canceled
                    DoUploadListsSub = False
                    Exit Function
                End If
            End If

            ' The final result depends only on QBOpened. It is True while QBOpened holds, even if
            ' some sections failed, because those failures are reported through the status rows
            ' and the log.
            If QBOpened = False Then
                ' This reason replaces whatever the last section left in pOutReason.
                pOutReason = "Sync session failed in DoUploadListsSub.  QB Open failed... try again next sync cycle"
                ' QBOpened is read after all sections. If it was False from the start, every
                ' section was skipped and this is the only result, with pOutReason holding this
                ' fixed message.
                DoUploadListsSub = False
            Else
                ' Also reached when every section was disabled or gated out, so a run that
                ' uploaded nothing still returns True. pOutReason then keeps whatever the last
                ' section that ran left in it.
                DoUploadListsSub = True
            End If
        Catch ex As Exception
            ' The VB runtime fills Err.Number and Err.Description from the caught exception.
            pOutReason = "Do Upload Lists Err=" & Err.Number & " " & Err.Description
        Finally
            ' The Finally block runs on every exit, including the cancel paths that use Exit
            ' Function, so the label always ends on this text.
            formMain.lblMsg.Text = "Doing Upload Lists Completed "
            ' Refresh repaints the label at once, so the closing text shows even when the function
            ' is left through a cancel path.
            formMain.lblMsg.Refresh()
            ' The exit line is logged once per call, whatever the outcome, so each run has a
            ' matching end marker in the debug log.
            Call fnDebug("Do Upload Lists Exit ", 5, False, True, False, False, False, False, 3000000)
        End Try
    End Function
End Module
End Namespace
