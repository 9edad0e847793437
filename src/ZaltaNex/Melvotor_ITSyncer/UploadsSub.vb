' Runs one upload pass in which list and transaction uploads each run only when DoUploadAR
' approves their code, a failed step doesn't skip the next, and the shared bStop flag cancels the
' pass before the outcome is shown on the main form.
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub


    Public Function DoUploadCycle(Optional ByRef pOutReason As String = "") As Boolean
        On Error GoTo ErrorHandler
        Dim RetVal As Boolean = True
        Dim bUploadOk As Boolean = True
        Dim TempV As String
        pOutReason = ""
        TempV = "Starting upload cycle "

        fnDebug(TempV, 5, False, True, False, False, False, False, 3000000)

        Application.DoEvents()
        ' Cancelling before any upload sets RetB to Canceled and jumps to reporting, where bStop
        ' forces a False result.
        If bStop Then RetB = eRetB.Canceled : GoTo SkipAll

        If DoUploadAR(17) Then
            If Not DoUploadListsSub(pOutReason) Then
                If bStop Then RetB = eRetB.Canceled : GoTo SkipAll
                ' A failure only clears bUploadOk, so the transaction step still runs, and
                ' pOutReason keeps the failing step's text.
                bUploadOk = False
            End If
        End If

        If DoUploadAR(18) Then
            If Not DoUploadTransactionsSub(pOutReason) Then
                If bStop Then RetB = eRetB.Canceled : GoTo SkipAll
                bUploadOk = False
            End If
        End If

        RetVal = bUploadOk


SkipAll:

        If bStop Then
            RetVal = False
            frmMain.Text = "User canceled syncing"

            frmMain.lblMsg.Text = "User canceled syncing"
            formMain.Refresh()

        ElseIf Not RetVal Then
            formMain.lblMsg.Text = "Upload Syncs Failed " & pOutReason
            formMain.lblMsg.Refresh()
        Else
            ' With 99 the completion message leaves out the scheduled-sync note.
            If intRegularSyncStartMinute = 99 Then
                formMain.lblMsg.Text = "Upload Syncs Completed "
                formMain.lblMsg.Refresh()
            Else
                formMain.lblMsg.Text = "Upload Syncs Completed - Normal sync cycles will now start according to schedule"
                formMain.lblMsg.Refresh()
            End If
        End If

        TempV = "Do Upload Cycle Exit " & RetVal & " " & pOutReason
        fnDebug(TempV, 5, False, True, False, False, False, False, 3000000)
        Return RetVal

ErrorHandler:
        ' No Return runs here, so the function yields False with the error text in pOutReason, and
        ' the label and exit log stay unchanged.
        pOutReason = "Do Upload Cycle Err=" & Err.Number & " " & Err.Description
        Exit Function
    End Function


End Module
End Namespace
