' Pulls pending changes from the RALRIREN sync service into QB, one data type at a time.
' DoDownloadCycle runs a list step and then a transaction step. Each step applies a time throttle
' per data type, then calls a paging function. That function opens a sync record through
' UpdateSyncStatus, fetches blocks until none come back, and hands each block to a Build function
' that adds the records to QB one by one and reports each outcome back to the service. The open
' sync id for each type sits in a SyncIDDownloadAR slot and is reset to 0 once closed. The global
' bStop flag, polled after Application.DoEvents, cancels the work and sets RetB to eRetB.Canceled.
Imports System.Diagnostics
Imports System.Diagnostics.CodeAnalysis
Imports System.Linq
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports ZaltaNex.Melvotor_ITSyncer.ErrorLogHandling
Imports ZaltaNex.Melvotor_ITSyncer.QBDAccess

Namespace ZaltaNex.Melvotor_ITSyncer
''' <summary>
''' The SyncIDDownloadAR slots used here are 0 for customers, 12 for customer contacts, 13 for sales
''' transactions, 14 for sales orders and 16 for payments. A slot holds a positive id from the
''' opening UpdateSyncStatus call, which passes id 0 and receives the new id, until a closing call.
''' Every closing path in this module also writes 0 back to the slot, so no later check sends a
''' second close for the same record.
''' </summary>
Module DownloadsSubs

    Private TrnsCFNdx As Int32, TrnsCFAR() As String = Nothing

    Dim csFromQB As List(Of RALRIREN.CustomerFromQB) = New List(Of RALRIREN.CustomerFromQB)
    Dim ccsFromQB As List(Of RALRIREN.CustomerContactFromQB) = New List(Of RALRIREN.CustomerContactFromQB)
    Dim ccfsFromQB As List(Of RALRIREN.CustomerCustomFieldFromQB) = New List(Of RALRIREN.CustomerCustomFieldFromQB)
    Dim stasFromQB As List(Of RALRIREN.ShipToAddressFromQB) = New List(Of RALRIREN.ShipToAddressFromQB)

    Dim myCustomerChangesFromSPLO As List(Of RALRIREN.CustomerChangesFromSP) = New List(Of RALRIREN.CustomerChangesFromSP)
    Dim myCustomerContactChangesFromSPLO As List(Of RALRIREN.CustomerContactChangesFromSP) = New List(Of RALRIREN.CustomerContactChangesFromSP)

    Dim ccsReturned2SP As List(Of RALRIREN.CustomerChangesFromSP) = New List(Of RALRIREN.CustomerChangesFromSP)
    Dim cccsReturned2SP As List(Of RALRIREN.CustomerContactChangesFromSP) = New List(Of RALRIREN.CustomerContactChangesFromSP)


    ''' <summary>
    ''' Runs the list step and then the transaction step, each gated by its own DoDownloadAR switch.
    ''' Returns False when a step fails or the user cancels. RetB = eRetB.Canceled means stop the cycle.
    ''' pOutReason holds the last step's reason, or the exception text.
    ''' </summary>
    Public Function DoDownloadCycle(Optional ByRef pOutReason As String = "") As Boolean
        ' The result starts True. A step that its DoDownloadAR switch skips leaves it True. Only a
        ' step returning False, or a cancel seen in Finally, turns it False.
        DoDownloadCycle = True

        Try

            ' Pumps pending window messages so that any handler that sets bStop gets to run before
            ' the flag is read. The same DoEvents-then-check pattern comes before every bStop test
            ' in this module.
            Application.DoEvents()

            If bStop Then
                ' Exit Function inside Try still runs Finally. There bStop is seen again, so the
                ' result becomes False and the cancel text is shown.
                RetB = eRetB.Canceled
                Exit Function
            End If

            WriteLog("INFO" & vbTab & vbTab & vbTab & "Starting download cycle " & "", False, "", "", "", "", "", "", "Added")
            WriteLastConfig(False)

            ' Refresh repaints the label at once instead of waiting for the next paint message, so
            ' the user sees the current phase while the downloads below run.
            formMain.lblMsg.Text = "Downloading updates from your RALRIREN sync cloud to your QuickBooks "
            formMain.lblMsg.Refresh()
            ' In a single-line If, every colon-separated statement after the last Then belongs to
            ' that Then. So the RetB test runs only when the list step returned False. A plain
            ' failure still lets the transaction step run. Only eRetB.Canceled ends the cycle
            ' here, and the inner functions also set that value when QB cannot be opened.
            If DoDownloadAR(17) Then If Not DownloadListsFromRALRIREN2QBSub(pOutReason) Then DoDownloadCycle = False : If RetB = eRetB.Canceled Then Exit Function

            ' The transaction step clears pOutReason when it starts. So whenever it runs, the
            ' caller receives its reason, and any reason from the list step is lost.
            If DoDownloadAR(18) Then If Not DownloadTrnsFromRALRIREN2QBSub(pOutReason) Then DoDownloadCycle = False : If RetB = eRetB.Canceled Then Exit Function


        Catch ex As Exception
            ' In a Visual Basic Catch block the Err object is filled from the caught exception, so
            ' Err.Number and Err.Description describe ex here.
            Ern = Err.Number : Erd = Err.Description

            pOutReason = "Do Download Cycle Err=" & Ern & " " & Erd
            DoErrorsNoReturn(pOutReason, "CRITICAL" & vbTab & vbTab & vbTab & pOutReason, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
        Finally
            ' Finally runs on every exit, including the early cancel and the Catch path. bStop,
            ' not the step results, decides which text the labels show and whether the result is
            ' forced to False.
            If bStop Then
                DoDownloadCycle = False
                frmMain.Text = "User canceled syncing"
                frmMain.lblMsg.Text = "User canceled syncing"
                formMain.Refresh()
            Else
                formMain.lblMsg.Text = "Doing Download Syncs Completed "
                formMain.lblMsg.Refresh()
            End If

            ' Logs the final result and reason after the labels are set, so the normal, cancel and
            ' error paths all leave the same two log lines.
            fnDebug("Do Download Cycle Exit - connection closed" & DoDownloadCycle & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)
            WriteLog("INFO" & vbTab & vbTab & vbTab & "Completed download cycle - connection closed" & pOutReason, False, "", "", "", "", "", "", "Added")

        End Try
    End Function

    ''' <summary>
    ''' Runs the list downloads. Each gated block asks the service for a baseline time stored under
    ''' its own change-type key and refreshes the service's current time. It goes ahead only for a
    ''' full sync (gblSyncType "F") or when intPartialSyncIntervalMinutesForDownloads minutes have
    ''' passed since that baseline. Runtime errors jump to ErrHandler, which records them and
    ''' resumes at Finish, so every exit passes through the Finish log line.
    ''' </summary>
    Public Function DownloadListsFromRALRIREN2QBSub(Optional ByRef pOutReason As String = "") As Boolean

        Dim j As Integer = 0

        ' Starts True. A block that is switched off or throttled keeps it True. Only a failed
        ' customer download, a cancel or a runtime error turns it False.
        DownloadListsFromRALRIREN2QBSub = True

        ' Unstructured handling: any runtime error in the rest of this function sets Err and jumps
        ' to ErrHandler instead of propagating to DoDownloadCycle.
        On Error GoTo ErrHandler

        ' Cleared on entry so that the "QB not open" test below only sees text written during this
        ' call, not a reason left in the caller's variable.
        pOutReason = ""

        fnDebug("Download Lists From RALRIREN 2 QB Sub Entered ", 5, False, True, False, False, False, False, 3000000)

        If DoDownloadAR(7) Then

        End If


        If DoDownloadAR(6) Then

        End If


        If DoDownloadAR(5) Then

        End If

        Application.DoEvents()

        ' A cancel checked between blocks returns False with RetB set to eRetB.Canceled. This lets
        ' DoDownloadCycle stop before the transaction step.
        If bStop Then
            DownloadListsFromRALRIREN2QBSub = False
            RetB = eRetB.Canceled
            pOutReason = "Download cycle: User canceled sync"
            GoTo Finish
        End If

        ' Customer download, switch 0. The key passed to GetLastSuccessfulSyncStartDateTime below
        ' selects the baseline for customer changes only.
        If DoDownloadAR(0) Then

            Application.DoEvents()

            If bStop Then RetB = eRetB.Canceled : DownloadListsFromRALRIREN2QBSub = False : GoTo Finish

            Dim datLastServerSuccessfulDownloadStartDT As DateTime = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getcustomerchangesfromcism2qb")

            ' This refreshes currentRALRIRENServerDateTime right before the comparison, so the
            ' throttle check compares two times taken from the service rather than the local
            ' clock.
            GetRALRIRENServerCurrentDateTime()

            ' Logs both times and the computed threshold, so a download skipped by the throttle
            ' can be explained from the debug log alone.
            fnDebug("DownloadCustomersFromRALRIREN2QBSub - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            ' Or evaluates both operands, which does no harm here. Example: baseline 10:00,
            ' interval 15, service time 10:10; since 10:10 is before 10:15, customers are skipped
            ' this cycle and the result stays True. At 10:15 or later, or whenever gblSyncType is
            ' "F", the download runs.
            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then

                formMain.lblMsg.Text = "Downloading customers from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                ' DownloadCustomersFromRALRIREN2QBSub returns False both on a cancel and on a
                ' failed or errored block. The bStop test that follows tells the two apart.
                If Not DownloadCustomersFromRALRIREN2QBSub(pOutReason) Then
                    If bStop Then RetB = eRetB.Canceled : pOutReason = "Download customers: User canceled sync" : DownloadListsFromRALRIREN2QBSub = False : GoTo Finish

                    DownloadListsFromRALRIREN2QBSub = False
                    j = j

                    ' The customer download sets pOutReason to "Download Customers: QB not open"
                    ' when QB could not be opened, which picks the first message. Contains is
                    ' case-sensitive, and every QB-not-open reason in this module uses that exact
                    ' casing.
                    If pOutReason.Contains("QB not open") Then
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 customer. QB not able to be opened."
                        formMain.lblStatusMessage.Refresh()
                    Else
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 customer. Contact support@syncvendor.example if you need help."
                        formMain.lblStatusMessage.Refresh()
                    End If

                End If

            End If
        End If

        Application.DoEvents()

        ' Cancel check between the customer and customer-note blocks. Like the one above, it
        ' returns False so the cycle stops before transactions.
        If bStop Then
            DownloadListsFromRALRIREN2QBSub = False
            RetB = eRetB.Canceled
            pOutReason = "Download cycle: User canceled sync"
            GoTo Finish
        End If

        ' Customer notes, switch 11. The notes baseline uses its own change-type key, so a recent
        ' customer download does not throttle notes.
        If DoDownloadAR(11) Then

            Application.DoEvents()

            If bStop Then RetB = eRetB.Canceled : GoTo Finish

            Dim datLastServerSuccessfulDownloadStartDT As DateTime = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getcustomernotechangesfromcism2qb")

            GetRALRIRENServerCurrentDateTime()

            fnDebug("DownloadCustomerNotesFromRALRIREN2QBSub - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then

                formMain.lblMsg.Text = "Downloading customer notes from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                Dim xOK As Boolean = False

            End If

        End If

        Application.DoEvents()

        If bStop Then
            DownloadListsFromRALRIREN2QBSub = False
            RetB = eRetB.Canceled
            pOutReason = "Download cycle: User canceled sync"
            GoTo Finish
        End If

        ' Customer contacts, switch 12. The same throttle rule applies, keyed on the contact
        ' change type.
        If DoDownloadAR(12) Then

            Application.DoEvents()

            If bStop Then RetB = eRetB.Canceled : GoTo Finish

            Dim datLastServerSuccessfulDownloadStartDT As DateTime = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getcustomercontactchangesfromcism2qb")

            GetRALRIRENServerCurrentDateTime()

            fnDebug("DownloadCustomerContactsFromRALRIREN2QBSub - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then


                formMain.lblMsg.Text = "Downloading customer contacts from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                Dim xOK As Boolean = False

            End If
        End If

' Common exit. Normal completion, cancels and the error path (through Resume Finish) all log the
' result and reason here before returning.
Finish:
        fnDebug("Download Lists From RALRIREN 2 QB Sub Exit " & DownloadListsFromRALRIREN2QBSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)
        Exit Function

' Stores the error number and text in pOutReason and returns False. Resume Finish clears the error
' state and continues at the exit log, so DoDownloadCycle sees an ordinary False result and never
' an exception.
ErrHandler:
        Ern = Err.Number : Erd = Err.Description
        pOutReason = "Download Lists From RALRIREN 2 QB Sub Err=" & Ern & " " & Erd
        DownloadListsFromRALRIREN2QBSub = False
        Resume Finish

    End Function

    ''' <summary>
    ''' Runs the transaction downloads in a fixed order: sales transactions, then sales orders, then
    ''' payments. Each one is throttled like the list step, under its own change-type key. A failure
    ''' in one type is shown on the status label and turns the result False, but the next type still
    ''' runs. Only a bStop check or a runtime error leaves the function early.
    ''' </summary>
    Public Function DownloadTrnsFromRALRIREN2QBSub(Optional ByRef pOutReason As String = "") As Boolean

        Dim j As Integer = 0

        ' Starts True. A type that is switched off or throttled leaves it unchanged. Each failed
        ' type turns it False without ending the function.
        DownloadTrnsFromRALRIREN2QBSub = True

        On Error GoTo ErrHandler

        pOutReason = ""

        fnDebug("Download Trns From RALRIREN 2 QB Sub Entered ", 5, False, True, False, False, False, False, 3000000)

        Application.DoEvents()

        If bStop Then
            RetB = eRetB.Canceled
            DownloadTrnsFromRALRIREN2QBSub = False
            GoTo Finish
        End If

        ' OrElse short-circuits, so the first true switch among 19, 20, 27 and 21 admits the
        ' block. All four share one sales-transaction download and one throttle key.
        If DoDownloadAR(19) OrElse DoDownloadAR(20) OrElse DoDownloadAR(27) OrElse DoDownloadAR(21) Then

            Dim datLastServerSuccessfulDownloadStartDT As DateTime

            datLastServerSuccessfulDownloadStartDT = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getsalestransactionchangesfromcism2qb")

            GetRALRIRENServerCurrentDateTime()

            fnDebug("Download Trans - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            ' A zero interval makes every service time at or after the baseline pass. For example,
            ' baseline 08:00 and interval 0 means any later cycle downloads sales transactions,
            ' even in a partial sync.
            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then

                formMain.lblMsg.Text = "Downloading sales transactions from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                ' Returns False on a cancel, when QB could not be opened, on a failed block, or on
                ' an exception. bStop separates the cancel case, and the reason text separates
                ' QB-not-open from the rest.
                If Not DownloadGetSalesTransactionChangesFromRALRIREN2QB(pOutReason) Then
                    If bStop Then RetB = eRetB.Canceled : DownloadTrnsFromRALRIREN2QBSub = False : pOutReason = "Download sales transactions: User canceled sync" : GoTo Finish

                    j = j

                    If pOutReason.Contains("QB not open") Then
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 transaction. QB not able to be opened."
                        formMain.lblStatusMessage.Refresh()
                    Else
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 transaction. Contact support@syncvendor.example if you need help."
                        formMain.lblStatusMessage.Refresh()
                    End If

                    ' The result is set after the label update here and before it in the other
                    ' blocks; the order makes no difference, because nothing between them reads
                    ' the result.
                    DownloadTrnsFromRALRIREN2QBSub = False
                End If
            End If
        End If

        Application.DoEvents()

        If bStop Then
            DownloadTrnsFromRALRIREN2QBSub = False
            RetB = eRetB.Canceled
            pOutReason = "Download cycle: User canceled sync"
            GoTo Finish
        End If

        ' Sales orders, switch 23. They have their own throttle key, so skipping sales
        ' transactions this cycle does not hold orders back.
        If DoDownloadAR(23) Then

            Dim datLastServerSuccessfulDownloadStartDT As DateTime = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getsalesorderchangesfromcism2qb")

            GetRALRIRENServerCurrentDateTime()

            fnDebug("Download Orders - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then

                formMain.lblMsg.Text = "Downloading sales orders from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                ' Same handling as sales transactions. A cancel returns at once; any other failure
                ' updates the status label and lets payments still run.
                If Not DownloadGetSalesOrderChangesFromRALRIREN2QB(pOutReason) Then
                    If bStop Then RetB = eRetB.Canceled : DownloadTrnsFromRALRIREN2QBSub = False : pOutReason = "Download orders: User canceled sync" : GoTo Finish

                    DownloadTrnsFromRALRIREN2QBSub = False
                    j = j

                    If pOutReason.Contains("QB not open") Then
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 order. QB not able to be opened."
                        formMain.lblStatusMessage.Refresh()
                    Else
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 order. Contact support@syncvendor.example if you need help."
                        formMain.lblStatusMessage.Refresh()
                    End If

                End If

            End If
        End If

        ' Payments, switch 25. No cancel check sits between the orders block and this one;
        ' DownloadGetPaymentChangesFromRALRIREN2QB checks bStop on entry instead.
        If DoDownloadAR(25) Then

            Dim datLastServerSuccessfulDownloadStartDT As DateTime = client.GetLastSuccessfulSyncStartDateTime(MyCompanyId, MyPW, MySPID, MySPPW, "getpaymentchangesfromcism2qb")

            GetRALRIRENServerCurrentDateTime()

            fnDebug("Download Payments - dtLastSuccessfulSyncStartDateTime=" & datLastServerSuccessfulDownloadStartDT.ToString & "  currentRALRIRENServerDateTime=" & currentRALRIRENServerDateTime.ToString & "  intPartialSyncIntervalMinutesForDownloads=" & intPartialSyncIntervalMinutesForDownloads.ToString & "  dtLastSuccessfulSyncStartDateTime.AddMinutes(intPartialSyncIntervalMinutesForDownloads)=" & datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads).ToString, 5, False, True, False, False, False, False, 3000000)

            If gblSyncType = "F" Or currentRALRIRENServerDateTime >= datLastServerSuccessfulDownloadStartDT.AddMinutes(intPartialSyncIntervalMinutesForDownloads) Then

                formMain.lblMsg.Text = "Downloading payments from your RALRIREN sync cloud to your QuickBooks "
                formMain.lblMsg.Refresh()

                ' A False result from the payment download triggers the same three-way handling:
                ' cancel, QB not open, or another failure.
                If Not DownloadGetPaymentChangesFromRALRIREN2QB(pOutReason) Then
                    If bStop Then RetB = eRetB.Canceled : pOutReason = "Download payments: User canceled sync" : DownloadTrnsFromRALRIREN2QBSub = False : GoTo Finish

                    DownloadTrnsFromRALRIREN2QBSub = False
                    j = j

                    If pOutReason.Contains("QB not open") Then
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 payment. QB not able to be opened."
                        formMain.lblStatusMessage.Refresh()
                    Else
                        formMain.lblStatusMessage.Text = "Had issues downloading at least 1 payment. Contact support@syncvendor.example if you need help."
                        formMain.lblStatusMessage.Refresh()
                    End If

                End If
            End If
        End If

        ' Final cancel check after payments. It converts a late stop request into False with
        ' eRetB.Canceled so the cycle reports a cancel.
        Application.DoEvents()

        If bStop Then
            DownloadTrnsFromRALRIREN2QBSub = False
            RetB = eRetB.Canceled
            pOutReason = "Download cycle: User canceled sync"
            GoTo Finish
        End If

' Common exit for all paths, including errors resumed from ErrHandler. It logs the result and the
' reason left by the last block that ran.
Finish:
        fnDebug("Download Trns From RALRIREN 2 QB Sub Exit " & DownloadTrnsFromRALRIREN2QBSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)
        Exit Function

' Stores the error number and text as the reason; Err holds the error that triggered the jump.
ErrHandler:
        Ern = Err.Number : Erd = Err.Description
        pOutReason = "Download Trns From RALRIREN 2 QB Sub Err=" & Ern & " " & Erd

        ' When MyTesting is set, Debugger.Break stops in an attached debugger and the bare Resume
        ' runs the failing statement again. Otherwise the failure is recorded and control
        ' continues at Finish.
        If MyTesting Then Debugger.Break() : Resume

        DownloadTrnsFromRALRIREN2QBSub = False
        Resume Finish

    End Function

    ''' <summary>
    ''' Opens a sync record for sales transactions in slot 13. It then pulls blocks of at most
    ''' tbRecordsPerBlock_text records and passes each block to
    ''' BuildQBSalesTransactionAddFromRALRIREN until the service returns Nothing or an empty list,
    ''' or 100000 blocks have been read. Every exit closes the sync record once. Cancel and
    ''' QB-not-open paths use gblSyncType and a short message. A build failure or exception closes
    ''' it as "Error" with the truncated reason. Finally closes a record still open as a normal
    ''' completion.
    ''' </summary>
    Private Function DownloadGetSalesTransactionChangesFromRALRIREN2QB(Optional ByRef pOutReason As String = "") As Boolean
        DownloadGetSalesTransactionChangesFromRALRIREN2QB = True

        Dim lnt As Int32 = 0

        Dim RetStr As String = ""

        ' WhereAt names the running function. The Build function overwrites it with its own name
        ' and Finally clears it.
        WhereAt = "DownloadGetSalesTransactionChangesFromRALRIREN2QB"

        pOutReason = ""

        Try

            Application.DoEvents()

            If bStop Then
                DownloadGetSalesTransactionChangesFromRALRIREN2QB = False
                RetB = eRetB.Canceled
                pOutReason = "Download sales transactions: User canceled sync"
                ' Only a positive slot means a record was opened. Zeroing the slot afterwards
                ' keeps Finally from closing it again.
                If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                SyncIDDownloadAR(13) = 0
                Exit Function
            End If

            'tell ralriren we're starting
            SyncIDDownloadAR(13) = CInt(client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "GetSalesTransactionChangesFromRALRIREN2QB", "C", "", ""))

            Dim mySalesTransactionChangesFromSPLO As List(Of RALRIREN.SalesTransactionTableChangesFromSP)

            Dim ln As Integer = 0

            ' The request arguments are the same on every pass, so any move to further records
            ' comes from the service side, tied to the sync id and the per-record status reports
            ' that the Build function sends. The range 0 to 99999 caps the loop at 100000 blocks.
            For ln = 0 To 99999


                ' Convert.ToInt32 on the block-size text throws on non-numeric text. The Catch
                ' then closes the sync record as "Error" with that message.
                mySalesTransactionChangesFromSPLO = client.GetSalesTransactionChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(13))

                ' An empty or Nothing reply is the normal end. The record is then closed in
                ' Finally with a blank status.
                If mySalesTransactionChangesFromSPLO Is Nothing OrElse mySalesTransactionChangesFromSPLO.Count < 1 Then Exit For

                ' QB is opened only once there is data to write, and only if it is not already
                ' open. The second QBOpened check catches an open that failed.
                If Not QBOpened Then QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")

                If Not QBOpened Then
                    DownloadGetSalesTransactionChangesFromRALRIREN2QB = False
                    ' RetB = eRetB.Canceled is set both here and on user cancel. Callers that look only at RetB
                    ' cannot tell a failed open from a cancel; pOutReason carries the difference.
                    RetB = eRetB.Canceled
                    pOutReason = "Download sales transactions: QB not open"
                    If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", gblSyncType, "QB not open", "")
                    SyncIDDownloadAR(13) = 0
                    Exit Function
                End If

                lnt = lnt + mySalesTransactionChangesFromSPLO.Count

                ' pOutReason is passed ByRef. After a failure it holds the Build function's text
                ' for the last record processed, plus any status reply that was not "success". On
                ' a cancel or exception inside the Build function, slot 13 may already be closed
                ' and zeroed.
                If Not BuildQBSalesTransactionAddFromRALRIREN(mySalesTransactionChangesFromSPLO, RetStr, pOutReason) Then


                    ' A cancel inside the Build function also returns False, so bStop is tested
                    ' first to keep a cancel from being logged as a build error.
                    If bStop Then
                        DownloadGetSalesTransactionChangesFromRALRIREN2QB = False
                        RetB = eRetB.Canceled
                        pOutReason = "Download sales transactions: User canceled sync"
                        If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                        SyncIDDownloadAR(13) = 0
                        Exit Function
                    End If

                    WriteLog("ERROR" & vbTab & vbTab & vbTab & "Building of QB SalesTrans Failed " & pOutReason, False, "", "", "", "", "", "", "Added")
                    DownloadGetSalesTransactionChangesFromRALRIREN2QB = False
                    ' The reason is trimmed and cut to intSyncMessageMaxLength characters. With a
                    ' limit of 200, a 350-character reason sends its first 200 characters and a
                    ' 40-character reason is sent whole. The call is skipped when the Build
                    ' function already zeroed the slot.
                    If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    SyncIDDownloadAR(13) = 0
                    ' One failed block stops further blocks for this type. The result stays False
                    ' and pOutReason keeps the build text for the caller's label choice.
                    Exit For
                End If

                Application.DoEvents()
                ' Cancel check between blocks. It closes the record with the cancel message and
                ' returns before the next fetch.
                If bStop Then
                    DownloadGetSalesTransactionChangesFromRALRIREN2QB = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download sales transactions: User canceled sync"
                    If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(13) = 0
                    Exit Function
                End If

            Next ln

        Catch ex As Exception
            ' Err is filled from ex inside the Catch, so the number and description match the
            ' caught exception.
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Download Get Sales Transaction mySalesTransactionChangesFromSPLO From RALRIREN 2 QB  Err=" & Ern & " " & Erd
            DownloadGetSalesTransactionChangesFromRALRIREN2QB = False

            ' The nested Try keeps any failure while composing the text inside this Catch. The
            ' reason grows with ex.Message, the full inner exception text and the innermost
            ' message, each shown as "n/a" when absent.
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try
            ' Closes the record as "Error" with the trimmed, truncated reason. The zeroing is part
            ' of the same single-line If, so a slot that is already 0 is left untouched.
            If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(13) = 0
        Finally
            ' A positive slot here follows a normal loop end, either an empty reply or 100000
            ' blocks. The record is closed with a blank status and whatever reason is present.
            If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(13) = 0

            fnDebug("Download Get Sales Transactions From RALRIREN 2 QB Exit " & DownloadGetSalesTransactionChangesFromRALRIREN2QB & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

            WhereAt = ""

        End Try
    End Function

    ''' <summary>
    ''' Sales-order version of the same open, page, build and close sequence. It uses slot 14, the
    ''' sales-order service calls and BuildQBSalesOrderAddFromRALRIREN, and its reasons carry
    ''' "orders" or "sales Orders" text.
    ''' </summary>
    Private Function DownloadGetSalesOrderChangesFromRALRIREN2QB(Optional ByRef pOutReason As String = "") As Boolean
        DownloadGetSalesOrderChangesFromRALRIREN2QB = True

        Dim lnt As Int32 = 0

        Dim RetStr As String = ""

        WhereAt = "DownloadGetSalesOrderChangesFromRALRIREN2QB"

        pOutReason = ""

        Try

            Application.DoEvents()

            If bStop Then
                DownloadGetSalesOrderChangesFromRALRIREN2QB = False
                RetB = eRetB.Canceled
                pOutReason = "Download orders: User canceled sync"
                If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                SyncIDDownloadAR(14) = 0
                Exit Function
            End If

            'tell ralriren we're starting
            SyncIDDownloadAR(14) = CInt(client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "GetSalesOrderChangesFromRALRIREN2QB", "C", "", ""))

            Dim mySalesOrderChangesFromSPLO As List(Of RALRIREN.SalesOrderTableChangesFromSP)

            Dim ln As Integer = 0

            For ln = 0 To 99999


                ' Block size again comes from tbRecordsPerBlock_text, so the same setting bounds
                ' every transaction type's block.
                mySalesOrderChangesFromSPLO = client.GetSalesOrderChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(14))

                If mySalesOrderChangesFromSPLO Is Nothing OrElse mySalesOrderChangesFromSPLO.Count < 1 Then Exit For

                ' QB is opened only when a block has data, so a cycle with no pending orders never
                ' opens QB.
                If Not QBOpened Then QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")

                If Not QBOpened Then
                    DownloadGetSalesOrderChangesFromRALRIREN2QB = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download sales Orders: QB not open"
                    If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", gblSyncType, "QB not open", "")
                    SyncIDDownloadAR(14) = 0
                    Exit Function
                End If

                lnt = lnt + mySalesOrderChangesFromSPLO.Count

                ' A False result here means at least one order in the block failed to reach QB, or
                ' a cancel or exception occurred in the Build function.
                If Not BuildQBSalesOrderAddFromRALRIREN(mySalesOrderChangesFromSPLO, RetStr, pOutReason) Then

                    If bStop Then
                        DownloadGetSalesOrderChangesFromRALRIREN2QB = False
                        RetB = eRetB.Canceled
                        pOutReason = "Download orders: User canceled sync"
                        If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                        SyncIDDownloadAR(14) = 0
                        Exit Function
                    End If

                    WriteLog("ERROR" & vbTab & vbTab & vbTab & "Building of QB SalesOrders Failed " & pOutReason, False, "", "", "", "", "", "", "Added")
                    DownloadGetSalesOrderChangesFromRALRIREN2QB = False
                    ' Closes the order record as "Error" with the truncated reason and then frees
                    ' slot 14; Exit For below leaves the rest to Finally, which finds the slot
                    ' empty.
                    If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    SyncIDDownloadAR(14) = 0
                    Exit For
                End If

                Application.DoEvents()
                If bStop Then
                    DownloadGetSalesOrderChangesFromRALRIREN2QB = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download orders: User canceled sync"
                    If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(14) = 0
                    Exit Function
                End If

            Next ln

        Catch ex As Exception
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Download Get Sales Orders mySalesOrderTableChangesFromSPLO From RALRIREN 2 QB  Err=" & Ern & " " & Erd
            DownloadGetSalesOrderChangesFromRALRIREN2QB = False

            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try
            If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(14) = 0
        Finally
            ' After a normal loop end the order record is still open here and is closed with a
            ' blank status.
            If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(14) = 0

            fnDebug("Download Get Sales Order From RALRIREN 2 QB Exit " & DownloadGetSalesOrderChangesFromRALRIREN2QB & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

            WhereAt = ""

        End Try
    End Function

    ''' <summary>
    ''' Payment version of the sequence. It uses slot 16, the payment service calls and
    ''' BuildQBPaymentAddFromRALRIREN, and reports "Download Payments: QB not open" when QB cannot
    ''' be opened.
    ''' </summary>
    Private Function DownloadGetPaymentChangesFromRALRIREN2QB(Optional ByRef pOutReason As String = "") As Boolean
        DownloadGetPaymentChangesFromRALRIREN2QB = True

        Dim lnt As Int32 = 0

        Dim RetStr As String = ""

        WhereAt = "DownloadGetPaymentChangesFromRALRIREN2QB"

        pOutReason = ""

        Try

            Application.DoEvents()

            If bStop Then
                DownloadGetPaymentChangesFromRALRIREN2QB = False
                RetB = eRetB.Canceled
                pOutReason = "Download payments: User canceled sync"
                If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                SyncIDDownloadAR(16) = 0
                Exit Function
            End If

            'tell ralriren we're starting
            SyncIDDownloadAR(16) = CInt(client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "GetPaymentChangesFromRALRIREN2QB", "C", "", ""))

            Dim myPaymentChangesFromSPLO As List(Of RALRIREN.PaymentChangesFromSP)

            Dim ln As Integer = 0

            For ln = 0 To 99999


                ' Each pass asks for a block of payment changes under the sync id in slot 16. That
                ' id ties the fetch to the status reports sent for the previous block.
                myPaymentChangesFromSPLO = client.GetPaymentChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(16))

                If myPaymentChangesFromSPLO Is Nothing OrElse myPaymentChangesFromSPLO.Count < 1 Then Exit For

                If Not QBOpened Then QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")

                If Not QBOpened Then
                    DownloadGetPaymentChangesFromRALRIREN2QB = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download Payments: QB not open"
                    If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", gblSyncType, "QB not open", "")
                    SyncIDDownloadAR(16) = 0
                    Exit Function
                End If

                lnt = lnt + myPaymentChangesFromSPLO.Count

                If Not BuildQBPaymentAddFromRALRIREN(myPaymentChangesFromSPLO, RetStr, pOutReason) Then


                    If bStop Then
                        DownloadGetPaymentChangesFromRALRIREN2QB = False
                        RetB = eRetB.Canceled
                        pOutReason = "Download payments: User canceled sync"
                        If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                        SyncIDDownloadAR(16) = 0
                        Exit Function
                    End If

                    WriteLog("ERROR" & vbTab & vbTab & vbTab & "Building of QB Payment Failed " & pOutReason, False, "", "", "", "", "", "", "Added")
                    DownloadGetPaymentChangesFromRALRIREN2QB = False
                    ' Here the close and the zeroing share one single-line If, so slot 16 is
                    ' written only when it was positive. In both forms the slot ends at 0.
                    If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(16) = 0
                    Exit For
                End If

                Application.DoEvents()
                If bStop Then
                    DownloadGetPaymentChangesFromRALRIREN2QB = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download payments: User canceled sync"
                    If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(16) = 0
                    Exit Function
                End If

            Next ln

        Catch ex As Exception
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Download Get Payment myPaymentChangesFromSPLO From RALRIREN 2 QB  Err=" & Ern & " " & Erd
            DownloadGetPaymentChangesFromRALRIREN2QB = False


            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(16) = 0
        Finally
            ' Reached with a positive slot after the payment loop ends normally. It closes the
            ' record with a blank status.
            If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(16) = 0

            fnDebug("Download Get Payment From RALRIREN 2 QB Exit " & DownloadGetPaymentChangesFromRALRIREN2QB & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

            WhereAt = ""

        End Try
    End Function
    ''' <summary>
    ''' Customer download using slot 0. It follows the same open, page, build and close sequence as
    ''' the transaction downloads, fetching through GetCustomerAddsFromRALRIREN2QB. The result comes
    ''' from bFail on a normal end and is False on cancels. On the exception path it is never
    ''' assigned, so it keeps the Boolean default False.
    ''' </summary>
    Private Function DownloadCustomersFromRALRIREN2QBSub(Optional ByRef pOutReason As String = "") As Boolean

        Dim lnt As Integer = 0

        Dim RetStr As String = ""

        ' Starts True and is set False when a block fails to build. It becomes the function result
        ' at the end.
        Dim bFail As Boolean = True

        WhereAt = "DownloadCustomersFromRALRIREN2QBSub"

        pOutReason = ""

        Dim myLOFromRALRIREN As List(Of RALRIREN.CustomerChangesFromSP)

        Try
            Application.DoEvents()

            If bStop Then
                DownloadCustomersFromRALRIREN2QBSub = False
                RetB = eRetB.Canceled
                pOutReason = "Download customers: User canceled sync"
                If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                SyncIDDownloadAR(0) = 0
                Exit Function
            End If

            myLOFromRALRIREN = Nothing

            'tell ralriren we're starting
            SyncIDDownloadAR(0) = CInt(client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "GetCustomerChangesFromRALRIREN2QB", "C", "", ""))

            Dim ln As Integer = 0

            For ln = 0 To 99999

                myLOFromRALRIREN = client.GetCustomerAddsFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(0))

                ' An empty or Nothing reply ends the loop normally, leaving bFail True.
                If myLOFromRALRIREN Is Nothing OrElse myLOFromRALRIREN.Count < 1 Then Exit For

                If Not QBOpened Then QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")

                If Not QBOpened Then
                    DownloadCustomersFromRALRIREN2QBSub = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download Customers: QB not open"
                    If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", gblSyncType, "QB not open", "")
                    SyncIDDownloadAR(0) = 0
                    Exit Function
                End If

                lnt = lnt + myLOFromRALRIREN.Count

                If Not BuildQBCustomerChangesFromRALRIREN(myLOFromRALRIREN, RetStr, pOutReason) Then

                    ' Set before the cancel check, so a cancel during the block also marks the
                    ' download as failed before returning False.
                    bFail = False

                    If bStop Then
                        DownloadCustomersFromRALRIREN2QBSub = False
                        RetB = eRetB.Canceled
                        pOutReason = "Download customers: User canceled sync"
                        If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                        SyncIDDownloadAR(0) = 0
                        Exit Function
                    End If

                    WriteLog("ERROR" & vbTab & vbTab & vbTab & "Building of QB Customer(s) Failed " & pOutReason, False, "", "", "", "", "", "", "Added")
                    DownloadCustomersFromRALRIREN2QBSub = False
                    If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    SyncIDDownloadAR(0) = 0
                    Exit For
                End If

                ' BuildQBCustomerChangesFromRALRIREN sets WhereAt to its own name, so this
                ' restores the download's name before the next block.
                WhereAt = "DownloadCustomersFromRALRIREN2QBSub"

                Application.DoEvents()

                If bStop Then
                    DownloadCustomersFromRALRIREN2QBSub = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download customers: User canceled sync"
                    If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(0) = 0
                    Exit Function
                End If
            Next ln

            If Not bFail Then
                If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "Some failures", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(0) = 0
            Else
                If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(0) = 0
            End If

            ' A build failure leaves the loop with bFail False, so the result is False. A normal
            ' end returns True.
            DownloadCustomersFromRALRIREN2QBSub = bFail

        Catch ex As Exception
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Download Customers Customer Info Changes From SP From RALRIREN 2 QB Err=" & Ern & " " & Erd


            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(0) = 0
        Finally
            If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(0) = 0

            ' lnt is the total of all records received, including those in a block that failed, so
            ' it can exceed the number actually added to QB.
            fnDebug("Download Customers Info Changes From SP From RALRIREN 2 QB Exit.  Customers downloaded from RALRIREN:  " & lnt.ToString & "   " & DownloadCustomersFromRALRIREN2QBSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

            WhereAt = ""

        End Try

    End Function

    ''' <summary>
    ''' Fetches customer contact records in two passes under one sync record in slot 12. The first
    ''' pass uses GetCustomerContactAddsFromRALRIREN2QB and the second uses
    ''' GetCustomerContactChangesFromRALRIREN2QB, each running until an empty reply or 100000
    ''' blocks. Records from both passes are tallied in lnt for the exit log. The record is closed
    ''' after both passes and the result is set True, and bStop is checked only after that close.
    ''' </summary>
    Private Function DownloadCustomerContactsFromRALRIREN2QBSub(Optional ByRef pOutReason As String = "") As Boolean

        Dim lnt As Integer = 0

        Dim bFail As Boolean = True


        Try

            Dim myCLOFromRALRIREN As List(Of RALRIREN.CustomerContactChangesFromSP) = Nothing

            SyncIDDownloadAR(12) = CInt(client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, 0, "GetCustomerContactChangesFromRALRIREN2QB", "C", "", ""))

            Dim ln As Integer = 0

            For ln = 0 To 99999

                myCLOFromRALRIREN = client.GetCustomerContactAddsFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(12))

                If myCLOFromRALRIREN Is Nothing OrElse myCLOFromRALRIREN.Count < 1 Then Exit For

                lnt = lnt + myCLOFromRALRIREN.Count

                Dim xOK As Boolean = False

            Next ln

            ' The second pass reuses slot 12's sync id, so adds and changes are reported under one
            ' sync record.
            For ln = 0 To 99999

                myCLOFromRALRIREN = client.GetCustomerContactChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, 0, Convert.ToInt32(tbRecordsPerBlock_text), SyncIDDownloadAR(12))

                If myCLOFromRALRIREN Is Nothing OrElse myCLOFromRALRIREN.Count < 1 Then Exit For

                lnt = lnt + myCLOFromRALRIREN.Count

                Dim xOK As Boolean = False

            Next ln

            If Not bFail Then
                If SyncIDDownloadAR(12) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(12), "GetCustomerContactChangesFromRALRIREN2QB", "C", "Some failures", "") : SyncIDDownloadAR(12) = 0
            Else
                If SyncIDDownloadAR(12) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(12), "GetCustomerContactChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(12) = 0
            End If

            DownloadCustomerContactsFromRALRIREN2QBSub = True

            Application.DoEvents()

            ' Exit Function here keeps the result True but marks RetB as canceled for the caller.
            If bStop Then RetB = eRetB.Canceled : Exit Function


        Catch ex As Exception
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Download Customers Contact Changes From SP From RALRIREN 2 QB Err=" & Ern & " " & Erd


            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(12) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(12), "GetCustomerContactChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(12) = 0
        Finally
            ' Closes the record when an exception left it open. The slot is zeroed in the same
            ' statement.
            If SyncIDDownloadAR(12) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(12), "GetCustomerContactChangesFromRALRIREN2QB", "C", "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(12) = 0

            fnDebug("Download Customers Contact Changes From SP From RALRIREN 2 QB Exit.  Customer contact changes downloaded from RALRIREN:  " & lnt.ToString & "   " & DownloadCustomerContactsFromRALRIREN2QBSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

        End Try

    End Function

    ''' <summary>
    ''' Adds each customer record of one block to QB and reports each record's outcome to the
    ''' service right after it, under the sync id in slot 0. Only records whose ChangeType reads
    ''' "A", in either case, are processed; other records are skipped without a status report. Each
    ''' outcome lands in one of three counters. The result is True only when no record failed to
    ''' reach QB, so a failed status report alone does not fail the block.
    ''' </summary>
    Private Function BuildQBCustomerChangesFromRALRIREN(ByRef pCCFSPLO As List(Of RALRIREN.CustomerChangesFromSP), ByRef pSyncStatus As String, Optional ByRef pOutReason As String = "") As Boolean

        Dim lCUFNOs As List(Of RALRIREN.UpdateStatusFromQB), lCS As List(Of RALRIREN.UpdateStatusFromQB), lEAs As List(Of RALRIREN.UpdateStatusFromQB), lBAs As List(Of RALRIREN.UpdateStatusFromQB)
        Dim luStatusFromQBLO As List(Of RALRIREN.CustomerInfoUpdateStatusFromQB) = New List(Of RALRIREN.CustomerInfoUpdateStatusFromQB)
        Dim luStatusFromQB As RALRIREN.CustomerInfoUpdateStatusFromQB = Nothing
        Dim sUpdStatusRet As String = "", sOutErrMsg As String = ""

        ' With Visual Basic's default overflow checking, an Int16 counter passing 32767 raises an
        ' exception, which the Catch below turns into a failed block.
        Dim intErrorSendingCustomertoQBCount As Int16 = 0, intErrorSendingUpdateStatusToRALRIREN As Int16 = 0, intSuccessCount As Int16 = 0

        WhereAt = "BuildQBCustomerChangesFromRALRIREN"
        Try

            For Each ccfsp In pCCFSPLO

                ' The value is upper-cased, so "a" and "A" both match. The empty Then branch, with
                ' Continue For in Else, skips every other change type.
                If GetRALRIRENValue(ccfsp.ChangeType).ToUpper = "A" Then Else Continue For

                ' Fresh lists for each record, so the status list sent below carries only this
                ' record's entries.
                lCUFNOs = New List(Of RALRIREN.UpdateStatusFromQB)
                lCS = New List(Of RALRIREN.UpdateStatusFromQB)
                lEAs = New List(Of RALRIREN.UpdateStatusFromQB)
                lBAs = New List(Of RALRIREN.UpdateStatusFromQB)
                luStatusFromQBLO = New List(Of RALRIREN.CustomerInfoUpdateStatusFromQB)

                ' Cleared for each record, so after the loop pOutReason holds only the last
                ' record's add text plus any non-success status reply for it.
                pOutReason = ""
                Dim bAddOK As Boolean = CustomerAddSub(ccfsp, lCS, lEAs, lBAs, lCUFNOs, luStatusFromQBLO, "", sOutErrMsg, True, "", 0, pOutReason)

                WhereAt = "BuildQBCustomerChangesFromRALRIREN"

                ' A failed add is only logged here. The record's status is still reported below,
                ' using whatever CustomerAddSub placed in luStatusFromQBLO.
                If Not bAddOK Then sOutErrMsg = "Customer ID: " & ccfsp.CCFSP_ID.ToString & ", problem adding customer to QB: " & pOutReason : fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)

                ' The reply is compared to "success" ignoring case, and any other text is appended
                ' to pOutReason. A Nothing reply makes ToLower throw, which ends the block through
                ' the Catch.
                sUpdStatusRet = client.UpdateStatusForCustomerChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), luStatusFromQBLO) : If sUpdStatusRet.ToLower <> "success" Then pOutReason += sUpdStatusRet & ". "

                ' Example: five records where one add fails and one other status reply is not
                ' "success" give counts of 3 successes, 1 status error and 1 QB error. The result
                ' is False because one add failed.
                If bAddOK And sUpdStatusRet.ToLower = "success" Then
                    intSuccessCount += 1 ' add to say sync completed with success.
                ElseIf bAddOK And sUpdStatusRet.ToLower <> "success" Then
                    'sending to QB passed, but updating status failed
                    intErrorSendingUpdateStatusToRALRIREN += 1
                ElseIf Not bAddOK Then
                    'sending to QB failed. regardless if updating status went ok. handle that as the issue
                    intErrorSendingCustomertoQBCount += 1
                End If

                Application.DoEvents()

                ' A cancel mid-block closes the sync record here and zeroes slot 0. The caller's
                ' close checks then find nothing open and skip their own calls.
                If bStop Then
                    BuildQBCustomerChangesFromRALRIREN = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download customers: User canceled sync"
                    If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(0) = 0
                    Exit Function
                End If

            Next ccfsp

            ' Status-report failures are counted and logged but do not affect this result. Only
            ' failed adds do.
            BuildQBCustomerChangesFromRALRIREN = (intErrorSendingCustomertoQBCount = 0)

        Catch ex As Exception
            BuildQBCustomerChangesFromRALRIREN = False
            Ern = Err.Number : Erd = Err.Description
            ' Unlike the other Build functions, this puts the exception text in front of the
            ' existing pOutReason instead of replacing it.
            pOutReason = "Build QB Customer Changes from RALRIREN err=" & Ern & " " & Erd & pOutReason


            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            ' Closes the record as "Error" and zeroes slot 0. The caller then sees False with
            ' bStop unset, finds slot 0 empty and skips its own close.
            If SyncIDDownloadAR(0) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(0), "GetCustomerChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(0) = 0
        Finally
            ' The exit log includes all three counters, giving the per-block tally that the
            ' Boolean result alone does not carry.
            sOutErrMsg = "Build QB Customer Add from RALRIREN Exit " & pSyncStatus & BuildQBCustomerChangesFromRALRIREN & " " & pOutReason & ".  intSuccessCount: " & intSuccessCount.ToString & ".  intErrorSendingCustomertoQBCount: " & intErrorSendingCustomertoQBCount.ToString & ".  intErrorSendingUpdateStatusToRALRIREN: " & intErrorSendingUpdateStatusToRALRIREN.ToString

            fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)
        End Try

    End Function

    ''' <summary>
    ''' Same add-then-report loop as the customer build, for sales transactions under slot 13. There
    ''' is no change-type filter: every record in the block goes to SalesTransactionAddSub, and the
    ''' result is True only when none failed to reach QB.
    ''' </summary>
    Private Function BuildQBSalesTransactionAddFromRALRIREN(ByRef pTransactionsLO As List(Of RALRIREN.SalesTransactionTableChangesFromSP), ByRef pSyncStatus As String, Optional ByRef pOutReason As String = "") As Boolean

        Dim lCUFNOs As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, lCS As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, lEAs As List(Of RALRIREN.UpdateStatusFromQB) = Nothing
        Dim luStatusFromQBLO As List(Of RALRIREN.SalesTransactionUpdateStatusFromQB) = Nothing
        Dim luStatusFromQB As RALRIREN.SalesTransactionUpdateStatusFromQB = Nothing
        Dim sUpdStatusRet As String = "", sOutErrMsg As String = ""

        Dim intErrorSendingSOtoQBCount As Int16 = 0, intErrorSendingUpdateStatusToRALRIREN As Int16 = 0, intSuccessCount As Int16 = 0

        WhereAt = "BuildQBSalesTransactionAddFromRALRIREN"
        Try

            For Each qbo In pTransactionsLO

                lCUFNOs = New List(Of RALRIREN.UpdateStatusFromQB)
                lCS = New List(Of RALRIREN.UpdateStatusFromQB)
                lEAs = New List(Of RALRIREN.UpdateStatusFromQB)
                luStatusFromQBLO = New List(Of RALRIREN.SalesTransactionUpdateStatusFromQB)

                pOutReason = ""
                Dim bAddOK As Boolean = SalesTransactionAddSub(qbo, lCUFNOs, lCS, lEAs, luStatusFromQBLO, "", sOutErrMsg, True, "", 0, pOutReason)
                ' sOutErrMsg is passed into the add routine and is replaced here only when the add
                ' failed, ahead of the debug line.
                If Not bAddOK Then sOutErrMsg = "Transaction ID: " & qbo.STHFSP_ID.ToString & ", problem adding sales transaction to QB: " & pOutReason : fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)

                ' Each record's status goes to the service right after its add, tagged with slot
                ' 13's sync id, before the next record is tried.
                sUpdStatusRet = client.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), luStatusFromQBLO) : If sUpdStatusRet.ToLower <> "success" Then pOutReason += sUpdStatusRet & ". "
                If bAddOK And sUpdStatusRet.ToLower = "success" Then
                    intSuccessCount += 1
                ElseIf bAddOK And sUpdStatusRet.ToLower <> "success" Then
                    intErrorSendingUpdateStatusToRALRIREN += 1
                ElseIf Not bAddOK Then
                    intErrorSendingSOtoQBCount += 1
                End If

                Application.DoEvents()

                If bStop Then
                    BuildQBSalesTransactionAddFromRALRIREN = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download transactions: User canceled sync"
                    If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(13) = 0
                    Exit Function
                End If

            Next qbo

            ' True only when every record reached QB. Records whose status report failed still
            ' count as added.
            BuildQBSalesTransactionAddFromRALRIREN = (intErrorSendingSOtoQBCount = 0)

        Catch ex As Exception
            BuildQBSalesTransactionAddFromRALRIREN = False
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Build QB Sales Transaction Add from RALRIREN err=" & Ern & " " & Erd

            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(13) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(13), "GetSalesTransactionChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(13) = 0
        Finally
            sOutErrMsg = "QB Sales Transaction Add from RALRIREN Exit " & pSyncStatus & BuildQBSalesTransactionAddFromRALRIREN & " " & pOutReason & ".  intSuccessCount: " & intSuccessCount.ToString & ".  intErrorSendingSOtoQBCount: " & intErrorSendingSOtoQBCount.ToString & ".  intErrorSendingUpdateStatusToRALRIREN: " & intErrorSendingUpdateStatusToRALRIREN.ToString

            fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)
        End Try

    End Function

    ''' <summary>
    ''' Sales-order version of the loop under slot 14. Each order goes through SalesOrderAddSub, and
    ''' its status list is sent on its own before the next order.
    ''' </summary>
    Private Function BuildQBSalesOrderAddFromRALRIREN(ByRef pOrdersLO As List(Of RALRIREN.SalesOrderTableChangesFromSP), ByRef pSyncStatus As String, Optional ByRef pOutReason As String = "") As Boolean

        Dim lCUFNOs As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, lCS As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, lEAs As List(Of RALRIREN.UpdateStatusFromQB) = Nothing
        Dim luStatusFromQBLO As List(Of RALRIREN.SalesOrderUpdateStatusFromQB) = Nothing
        Dim luStatusFromQB As RALRIREN.SalesOrderUpdateStatusFromQB = Nothing
        Dim sUpdStatusRet As String = "", sOutErrMsg As String = ""

        Dim intErrorSendingSOtoQBCount As Int16 = 0, intErrorSendingUpdateStatusToRALRIREN As Int16 = 0, intSuccessCount As Int16 = 0

        WhereAt = "BuildQBSalesOrderAddFromRALRIREN"
        Try

            For Each qbo In pOrdersLO

                lCUFNOs = New List(Of RALRIREN.UpdateStatusFromQB)
                lCS = New List(Of RALRIREN.UpdateStatusFromQB)
                lEAs = New List(Of RALRIREN.UpdateStatusFromQB)
                luStatusFromQBLO = New List(Of RALRIREN.SalesOrderUpdateStatusFromQB)

                pOutReason = ""
                Dim bAddOK As Boolean = SalesOrderAddSub(qbo, lCUFNOs, lCS, lEAs, luStatusFromQBLO, "", sOutErrMsg, True, "", 0, pOutReason)
                ' The failure text uses the record's SOHFSP_ID so the debug log can be matched to
                ' the service's record.
                If Not bAddOK Then sOutErrMsg = "Order ID: " & qbo.SOHFSP_ID.ToString & ", problem adding SO to QB: " & pOutReason : fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)

                sUpdStatusRet = client.UpdateStatusForSalesOrderChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), luStatusFromQBLO) : If sUpdStatusRet.ToLower <> "success" Then pOutReason += sUpdStatusRet & ". "
                If bAddOK And sUpdStatusRet.ToLower = "success" Then
                    intSuccessCount += 1
                ElseIf bAddOK And sUpdStatusRet.ToLower <> "success" Then
                    intErrorSendingUpdateStatusToRALRIREN += 1
                ElseIf Not bAddOK Then
                    intErrorSendingSOtoQBCount += 1
                End If

                Application.DoEvents()

                If bStop Then
                    BuildQBSalesOrderAddFromRALRIREN = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download orders: User canceled sync"
                    If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(14) = 0
                    Exit Function
                End If

            Next qbo

            ' True only when every order reached QB. Status-report failures show up only in the
            ' exit log's counters.
            BuildQBSalesOrderAddFromRALRIREN = (intErrorSendingSOtoQBCount = 0)

        Catch ex As Exception
            BuildQBSalesOrderAddFromRALRIREN = False
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Build QB Sales Order Add from RALRIREN err=" & Ern & " " & Erd

            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(14), "GetSalesOrderChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(14) = 0
        Finally
            sOutErrMsg = "QB Sales Order Add from RALRIREN Exit " & pSyncStatus & BuildQBSalesOrderAddFromRALRIREN & " " & pOutReason & ".  intSuccessCount: " & intSuccessCount.ToString & ".  intErrorSendingSOtoQBCount: " & intErrorSendingSOtoQBCount.ToString & ".  intErrorSendingUpdateStatusToRALRIREN: " & intErrorSendingUpdateStatusToRALRIREN.ToString

            fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)
        End Try

    End Function

    ''' <summary>
    ''' Payment version of the loop under slot 16. PaymentAddSub fills a single status list,
    ''' lCUFNOs, and that same list is sent to UpdateStatusForPaymentChangesFromRALRIREN2QB.
    ''' </summary>
    Private Function BuildQBPaymentAddFromRALRIREN(ByRef pOrdersLO As List(Of RALRIREN.PaymentChangesFromSP), ByRef pSyncStatus As String, Optional ByRef pOutReason As String = "") As Boolean

        Dim lCUFNOs As List(Of RALRIREN.UpdateStatusFromQB) = Nothing, luStatusFromQB As RALRIREN.UpdateStatusFromQB = Nothing
        Dim sUpdStatusRet As String = "", sOutErrMsg As String = ""

        Dim intErrorSendingPaymentstoQBCount As Int16 = 0, intErrorSendingUpdateStatusToRALRIREN As Int16 = 0, intSuccessCount As Int16 = 0
        WhereAt = "BuildQBPaymentAddFromRALRIREN"
        Try

            For Each qbo In pOrdersLO

                lCUFNOs = New List(Of RALRIREN.UpdateStatusFromQB)
                pOutReason = ""
                Dim bAddOK As Boolean = PaymentAddSub(qbo, lCUFNOs, "", sOutErrMsg, True, "", 0, pOutReason)
                If Not bAddOK Then sOutErrMsg = "Order ID: " & qbo.PFSP_ID.ToString & ", problem adding Payment to QB: " & pOutReason : fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)

                ' A non-success reply is appended to pOutReason but does not mark the payment as
                ' failed. Only the add result does that.
                sUpdStatusRet = client.UpdateStatusForPaymentChangesFromRALRIREN2QB(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), lCUFNOs) : If sUpdStatusRet.ToLower <> "success" Then pOutReason += sUpdStatusRet & ". "
                If bAddOK And sUpdStatusRet.ToLower = "success" Then
                    intSuccessCount += 1
                ElseIf bAddOK And sUpdStatusRet.ToLower <> "success" Then
                    intErrorSendingUpdateStatusToRALRIREN += 1
                ElseIf Not bAddOK Then
                    intErrorSendingPaymentstoQBCount += 1
                End If

                Application.DoEvents()

                If bStop Then
                    BuildQBPaymentAddFromRALRIREN = False
                    RetB = eRetB.Canceled
                    pOutReason = "Download payments: User canceled sync"
                    If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", gblSyncType, "User canceled sync", "")
                    SyncIDDownloadAR(16) = 0
                    Exit Function
                End If

            Next qbo

            ' True only when every payment in the block was added to QB.
            BuildQBPaymentAddFromRALRIREN = (intErrorSendingPaymentstoQBCount = 0)

        Catch ex As Exception
            BuildQBPaymentAddFromRALRIREN = False
            Ern = Err.Number : Erd = Err.Description
            pOutReason = "Build QB Payment Add from RALRIREN err=" & Ern & " " & Erd

            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch ex2 As Exception

            End Try

            If SyncIDDownloadAR(16) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDDownloadAR(16), "GetPaymentChangesFromRALRIREN2QB", "C", "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length))) : SyncIDDownloadAR(16) = 0
        Finally
            ' Logs the result together with the success and failure counters for this block of
            ' payments.
            sOutErrMsg = "QB Payment Add from RALRIREN Exit " & pSyncStatus & BuildQBPaymentAddFromRALRIREN & " " & pOutReason & ".  intSuccessCount: " & intSuccessCount.ToString & ".  intErrorSendingPaymentstoQBCount: " & intErrorSendingPaymentstoQBCount.ToString & ".  intErrorSendingUpdateStatusToRALRIREN: " & intErrorSendingUpdateStatusToRALRIREN.ToString

            fnDebug(sOutErrMsg, 5, False, True, False, False, False, False, 3000000)
        End Try

    End Function

End Module
End Namespace
