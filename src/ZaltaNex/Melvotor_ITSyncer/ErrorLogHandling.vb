' Provides the program's transaction log and its error-reporting helpers, all held as shared
' module state rather than objects. OpenErrLog opens a timestamped Trns log in the company data
' folder under a fixed file number. WriteLog opens that log on first use, so callers need not open
' it first, and CloseErrLog releases it. Record builders such as WriteLogFormated, DoWriteLogTI
' and the DoErrorsNoReturn wrappers assemble tab-separated lines that start with a severity such
' as INFO, ERROR or CRITICAL. They fill blank fields from current-record globals like TheName,
' TheRefNo and InCntWorkingOn, and hand the lines to WriteLog or DoErrorsNoReturn, while DoErrors
' reads the leading severity to update counters and error-level globals. Helpers with On Error
' handlers stop in the debugger under MyTesting and otherwise report through fnDebug or
' DoErrorsNoReturn and carry on.
Imports ZaltaNex.Melvotor_ITSyncer.Common
Namespace ZaltaNex.Melvotor_ITSyncer
Module ErrorLogHandling

    ''' <summary>
    ''' Scratch value for the amount reformatting in DoWriteLogTI; it lives at module level, so each
    ''' call overwrites it.
    ''' </summary>
    Private D As Double
    Private D1 As Double, D2 As Double, D3 As Double, D4 As Double, D5 As Double
    Public ErrLogOpened As Boolean
    ''' <summary>
    ''' Fixed file number shared by FileOpen, PrintLine and FileClose for the log; another FileOpen
    ''' on 122 while the log is open raises error 55 (file already open).
    ''' </summary>
    Public Const iErrLogFno = 122
    Public ErrLogFlds() As String
    Public ErrorB4LogOpen As Boolean
    ''' <summary>
    ''' Field positions for a log record. StoreName and CartType reuse slots 8 and 9 of
    ''' InterfaceName and InterfaceType, so each pair names the same column, and Max is the highest
    ''' index.
    ''' </summary>
    Public Enum ErrLog
        Sev = 0         'WARNING, ERROR, CRITICAL
        RecNo = 1
        RefNo = 2
        Order = 3
        Name = 4
        Item = 5
        Amt = 6
        Msg = 7
        InterfaceName = 8
        InterfaceType = 9
        StoreName = 8
        CartType = 9
        Max = 10
    End Enum

    Public Const MsgYesNo As String = "Hit YES to continue, NO to terminate"
    Public Const MsgYesNoCancelStop As String = "Hit YES to continue, NO to terminate, Cancel to STOP process"
    Public Const MsgYesNoCancelStopSkip As String = "Yes to continue, No to SKIP, Cancel to Above Import "
    Public Const MsgYesToRetry As String = "Hit Yes to Retry, No to TERMINATE"
    Public Const MsgYesToRetryCancel As String = "Hit Yes to Retry, No to TERMINATE, Cancel to cancel QB connection"
    Public Const MsgYesNoReturn As String = "Hit Yes to Return, No to Terminate"
    Public ErrLogHdrAR() As String

    Private Sub FillData(pSev As String, pMsg As String)
        ' Clears the field array and resizes it to 11 empty slots, indices 0 to ErrLog.Max = 10.
        ReDim ErrLogFlds(ErrLog.Max)
    End Sub

    Public Sub CloseErrLog()
        ' Resume Next lets this run whether or not the log is open; the flag is cleared in any
        ' case, so the next WriteLog reopens the file.
        On Error Resume Next
        FileClose(iErrLogFno)
        ErrLogOpened = False
    End Sub

    Public Function OpenErrLog(Optional ByRef pHow As String = "OUTPUT", Optional ByRef pOldLog As Boolean = True, Optional ByRef pAddDateTime As Boolean = True, Optional ByRef pOutReason As String = "") As Boolean
        Dim theDateTime As String
        Dim iCnt As Integer
        On Error GoTo L2
        If ErrLogOpened = False Then
            OpenErrLog = False
            If Not MyTesting Then
                ' The timestamp suffix is added only outside MyTesting. Otherwise theDateTime
                ' stays unset, concatenates as empty, and the name is the fixed Trns.Log.
                If pAddDateTime Then theDateTime = "_" & Format(StartDateTime, "yyyMMdd_HHmmss")
            End If

            TheErrFn = "Trns" & theDateTime & ".Log"
            TheErrFFn = RALRIRENCompanyDataPath & backSlash & TheErrFn
            ' Append mode keeps any earlier content of a file with the same name, such as Trns.Log
            ' reused on every testing run.
            FileOpen(iErrLogFno, TheErrFFn, OpenMode.Append, , OpenShare.Default)
            ErrLogOpened = True
        Else
            ' A second open leaves the existing handle in place and reports the reason through the
            ' ByRef pOutReason; the function still returns True.
            pOutReason = "Already Opened "
        End If
L1:
        fnDebug("Open Err Log Exit " & ErrLogOpened & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)
        ' The result mirrors the flag, so a failed open returns False, with pOutReason holding the
        ' error number and text.
        OpenErrLog = ErrLogOpened
        Exit Function
L2:
        ' iCnt counts failures across resumes. Error 75 is retried after a 2 second sleep while
        ' iCnt is below 4, which allows at most three retries (four attempts, about 6 seconds of
        ' waiting).
        iCnt = iCnt + 1
        ern = Err.Number : erd = Err.Description
        pOutReason = "Open Err Log err=" & ern & " " & erd
        If ern = 75 AndAlso iCnt < 4 Then  'path/file access error
            pOutReason = pOutReason & TheErrFFn & " is held by another process, retry "
            fnDebug(pOutReason, 5, False, True, False, False, False, False, 3000000)
            Threading.Thread.Sleep(2000)
            ' Resume re-executes the statement that failed, normally the FileOpen.
            Resume
        End If
        If MyTesting Then
            Stop
            Resume
        End If
        ' Outside testing the error goes no further: control returns through L1, which logs the
        ' reason and returns the still-False flag.
        Resume L1
    End Function

    ''' <summary>
    ''' Builds a tab-separated record of code, row and name, then the message with RefNo and Type
    ''' appended. Example: INFO, 7, X, Saved, R1, Bill gives
    ''' INFO&lt;tab&gt;7&lt;tab&gt;X&lt;tab&gt;Saved RefNo=R1 Type=Bill. It returns True in every
    ''' case.
    ''' </summary>
    Public Function WriteLogFormated(ByRef pName As String, ByRef pRefNo As String, ByRef pRow As Integer, ByRef pMsg As String, ByRef pType As String, Optional ByRef pErrCode As String = "INFO", Optional ByRef pListID As String = "", Optional ByRef pTxnID As String = "", Optional ByRef pEditSequence As String = "", Optional ByRef pDisplay As Boolean = False) As Boolean
        Dim a As Integer, b As Integer, i As Integer, k As Integer, j As Integer
        Dim sLogRec As String
        Dim sID As String = ""
        If pListID <> "" Then sID = "ListID=" & pListID Else If pTxnID <> "" Then sID = "TxnID=" & pListID
        sLogRec = pErrCode & vbTab & pRow & vbTab & pName & vbTab & pMsg & " RefNo=" & pRefNo & " Type=" & pType
        WriteLog(sLogRec, pDisplay)
        Return True
    End Function

    Public Sub DoWriteLog(ByRef pMsg As String, Optional ByRef pDisplay As Boolean = True, Optional ByRef pName As String = "", Optional ByRef pAmtStr As String = "", Optional ByRef pRefNo As String = "", Optional ByRef pDoingTrns As String = "", Optional ByRef pDate As String = "", Optional ByRef pTrns As String = "", Optional ByRef pAdded As String = "Added")
        ' Pass-through to WriteLog with the same message, display flag and field overrides.
        WriteLog(pMsg, pDisplay, pName, pAmtStr, pRefNo, pDoingTrns, pDate, pTrns)
    End Sub

    ''' <summary>
    ''' Logs one added transaction or list record. Blank arguments fall back to the globals TheName,
    ''' TheAmt, TheDate and TheRefNo. The type picks the ID label: ListID for customer, vendor,
    ''' item, employee and METHOD types, TxnID otherwise. For types starting with T, it also takes
    ''' the label and amount handling from the returned object.
    ''' </summary>
    Public Sub DoWriteLogTI(Optional pName As String = "", Optional pDate As String = "", Optional pAmt As String = "", Optional pRefNo As String = "", Optional pType As String = "TRNS", Optional pID As String = "", Optional pRetObj As Object = Nothing, Optional pAdded As String = "Added")
        ' Static, so it persists across calls: once an error has been caught, later
        ' transaction-type calls skip the returned-object step and log with their defaults.
        Static bSuppress As Boolean
        Dim iTypeRet As Short
        Dim sType As String, sTypeRet As String, sRetObj As Object, sID As String
        On Error GoTo L2

        Dim sMsg As String, sAdded As String
        sAdded = pAdded
        If pID <> "" Then sID = pID
        Dim sPrefix As String = "TRNS "
        Dim sIDName = "TxnID"
        Dim sTheName As String = TheName
        If pName <> "" Then sTheName = pName
        Dim sTheAmt As String = TheAmt
        If pAmt <> "" Then sTheAmt = pAmt
        Dim sTheDate As String = TheDate
        If pDate <> "" Then sTheDate = pDate
        Dim sTheRefNo As String = TheRefNo
        If pRefNo <> "" Then sTheRefNo = pRefNo
        ' The default label wraps the global DoingTrns in parentheses; list types clear it below.
        Dim sDoingTrns As String = " (" & DoingTrns & ") "
        sType = UCase(pType)
        ' The comparison uses the upper-cased copy, but the prefix keeps pType as the caller wrote
        ' it.
        If sType = "CUSTOMER" Or sType = "VENDOR" Or sType = "ITEM" Or sType = "EMPLOYEE" Then
            sIDName = "ListID"
            sDoingTrns = ""
            sPrefix = pType
        ElseIf InStr(sType, "METHOD") > 0 Then
            sIDName = "ListID"
            sDoingTrns = pType
            sPrefix = pType

        Else
            If bSuppress Then GoTo L1
            ' Only types whose first character is T, such as the TRNS default, inspect the
            ' returned object; any other type becomes the label unchanged.
            If Left(pType, 1) <> "T" Then
                sDoingTrns = pType
            Else
                If pRetObj Is Nothing Then
                Else
                    sRetObj = pRetObj
                End If
                If sRetObj Is Nothing Then
                    fnDebug("Do Write Log Ret OBJ is NOTHING ", 5, False, True, False, False, False, False, 3000000)
                Else
                    ' sRetObj is typed Object, so these member calls are late-bound and raise at
                    ' run time if the object lacks them.
                    sDoingTrns = sRetObj.Type.GetAsString
                    ' Drops the last three characters and wraps the rest, so a type string
                    ' InvoiceRet becomes (Invoice) and matches the (INVOICE) case below. A string
                    ' shorter than three characters makes Left raise, which lands in L2.
                    sDoingTrns = "(" & Left(sDoingTrns, Len(sDoingTrns) - 3) & ") "
                    ' A missing TxnID is ignored here and leaves sID empty; an explicit pID is
                    ' kept.
                    On Error Resume Next
                    If sID = "" Then
                        sID = sRetObj.TxnID.getValue
                    End If

                    On Error GoTo L2
                    ' Labels built above always carry parentheses, so after Trim and UCase,
                    ' (Invoice) followed by a space compares as (INVOICE).
                    Select Case UCase(Trim(sDoingTrns))
                        Case UCase("Invoice"), UCase("(Invoice)")
                            ' Sales-side documents keep an amount, which is re-parsed with Val and
                            ' rewritten with FormatAmt, so it prints in the common amount format.
                            D = Val(sTheAmt) + Val(sTypeRet)
                            sTheAmt = Format(D, FormatAmt)
                        Case UCase("SalesReceipt"), UCase("(SalesReceipt)")
                            D = Val(sTheAmt) + Val(sTypeRet)
                            sTheAmt = Format(D, FormatAmt)
                        Case UCase("(CreditMemo)"), UCase("Credit Memo")
                            D = Val(sTheAmt) + Val(sTypeRet)
                            sTheAmt = Format(D, FormatAmt)
                        Case UCase("SalesOrder"), UCase("(SalesOrder)")
                            D = Val(sTheAmt) + Val(sTypeRet)
                            sTheAmt = Format(D, FormatAmt)
                        Case UCase("Estimate"), UCase("(Estimate)")
                            D = Val(sTheAmt) + Val(sTypeRet)
                            sTheAmt = Format(D, FormatAmt)

                        Case UCase("ReceivePayment"), UCase("(ReceivePayment)")
                            'SKIP AMT
                        Case UCase("Bill"), UCase("(Bill)")
                            'SKIP AMT
                        Case UCase("Check"), UCase("(Check)")
                            'SKIP AMT
                        Case UCase("JournalEntry"), UCase("(JournalEntry)")
                            ' Journal entries log a blank amount.
                            sTheAmt = ""     'SKIP AMT
                        Case "BILLPAYMENTCHECK", "BILLPAYMENT", UCase("(BillPaymentCheck)")
                            'SKIP AMT
                        Case UCase("PurchaseOrder"), UCase("(PurchaseOrder)")
                            'SKIP AMT
                        Case UCase("CreditCardCharge"), UCase("(CreditCardCharge)")
                            'SKIP AMT
                        Case UCase("Charge"), UCase("(Charge)")
                            'SKIP AMT
                        Case UCase("TimeTracking"), UCase("(TimeTracking)")
                            ' TimeTracking and VendorCredit always re-read TxnID, replacing any
                            ' pID. Because Resume Next is off here, a missing TxnID goes to L2.
                            sID = sRetObj.TxnID.getValue
                        Case UCase("Vendor Credit"), UCase("VendorCredit"), UCase("(VendorCredit)")
                            sID = sRetObj.TxnID.getValue
                            If sTheAmt = "" Then
                            End If
                        Case UCase("TransferInventory"), UCase("(TransferInventory)")
                            iTypeRet = iTypeRet
                        Case "DEPOSIT", "(DEPOSIT)"
                            'SKIP AMT
                        Case Else
                            ' Unlisted transaction types log with a blank amount.
                            sTheAmt = ""
                            On Error Resume Next
                            On Error GoTo L2
                    End Select

                End If
            End If
        End If
L1:
        ' Example: prefix TRNS, label (Invoice), RefNo R1, name X and amount 10.00 give TRNS
        ' (Invoice)  Added  RefNo=R1, Name=X Amt=10.00.
        sMsg = sPrefix & sDoingTrns & " " & sAdded & "  " & "RefNo=" & sTheRefNo & ", Name=" & sTheName & " Amt=" & sTheAmt
        ' sType is reused as the full record: INFO, record counter, RefNo, the message, five tabs,
        ' then the ID label and the ID in separate columns.
        sType = "INFO" & vbTab & InCntWorkingOn & vbTab & sTheRefNo & vbTab & sMsg & New String(vbTab, 5) & sIDName & "=" & vbTab & sID
        ' Only the record string is written as the message; display is off, and the other
        ' arguments are field overrides for WriteLog.
        WriteNew2Log(sType, False, sTheName, sTheAmt, sTheRefNo, sDoingTrns, sTheDate, "")
        Exit Sub
L2:
        ern = Err.Number : erd = Err.Description
        Msg = "Do Write Log err=" & ern & " " & erd
        If MyTesting Then
            ' In testing the handler stops in the debugger and then leaves without writing the
            ' record.
            Stop : Exit Sub
            Resume
        Else
            ' Sets the static flag so later transaction calls bypass the returned-object step;
            ' this call ends without writing.
            bSuppress = True
            fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)
        End If
    End Sub

    ''' <summary>
    ''' ByVal wrapper: WriteLog takes its arguments ByRef, and passing these copies keeps it from
    ''' changing the caller's variables.
    ''' </summary>
    Public Sub WriteNew2Log(ByVal pMsg As String, Optional ByVal pDisplay As Boolean = True, Optional ByVal pName As String = "", Optional ByVal pAmtStr As String = "", Optional ByVal pRefNo As String = "", Optional ByVal pDoingTrns As String = "", Optional ByVal pDate As String = "", Optional ByVal pTrns As String = "")
        WriteLog(pMsg, pDisplay, pName, pAmtStr, pRefNo, pDoingTrns, pDate, pTrns)
    End Sub

    Public Sub WriteLog(ByRef pMsg As String, Optional ByRef pDisplay As Boolean = False, Optional ByRef pName As String = "", Optional ByRef pAmtStr As String = "", Optional ByRef pRefNo As String = "", Optional ByRef pDoingTrns As String = "", Optional ByRef pDate As String = "", Optional ByRef pTrns As String = "", Optional ByRef pAdded As String = "Added")
        On Error GoTo L0
        RetB = 0
        Dim sAdded As String = pAdded
        Dim TName As String, sDoingTrns As String, sAmt As String, sTrns As String, sRefNo As String, sDate As String
        ' Each field starts from the current-record globals and is replaced only by a non-empty
        ' argument; pDoingTrns wins over pTrns because it is applied later.
        TName = TheName : sAmt = TheAmt : sRefNo = TheRefNo : sDate = TheDate : sDoingTrns = DoingTrns

        If pTrns <> "" Then sDoingTrns = pTrns
        If pName <> "" Then TName = pName
        If pAmtStr <> "" Then sAmt = pAmtStr
        If pRefNo <> "" Then sRefNo = pRefNo
        If pDoingTrns <> "" Then sDoingTrns = pDoingTrns
        If pDate <> "" Then sDate = pDate

        Dim iCnt As Integer
        Dim iNo As ErrLog, sForm As String
        If Not ErrLogOpened Then
            ' Lazy open: the first write opens the log if nothing has done so. If the open fails,
            ' OpenErrLog returns False and this write carries on.
            OpenErrLog("APPEND", True)
        End If

        ' BILL is inferred only when no label is known and the upper-cased message contains TRNS
        ' or TRANS with a trailing space plus BILL anywhere. For example, Trns Bill 12 gives BILL.
        If sDoingTrns = "" AndAlso pMsg <> "" Then
            sForm = pMsg.ToUpper
            If pMsg <> "" AndAlso (sForm.Contains("TRNS ") OrElse sForm.Contains("TRANS ")) Then
                If sForm.Contains("BILL") Then
                    sDoingTrns = "BILL"
                End If
            End If
        End If
        ' The raw message is passed to fnDebug and WriteErr; the resolved fields above do not
        ' alter its text.
        fnDebug(pMsg, 5, False, True, False, False, False, False, 3000000)
        WriteErr(pMsg, False)

        Exit Sub
L0:
        ern = Err.Number : erd = Err.Description
        Msg = "Write Log Err=" & ern & " " & erd
        If MyTesting Then
            ' Resume retries the failing statement under the debugger.
            Stop : Resume
        End If
        ' Outside testing the failure is reported as a CRITICAL record with empty counter, name
        ' and RefNo columns.
        DoErrorsNoReturn(Msg, "CRITICAL" & vbTab & vbTab & vbTab & Msg, MsgYesNo, MsgBoxStyle.YesNo, MsgBoxResult.No, False, False, True, 1, True)


    End Sub

    Public Sub WriteErr(ByRef pMsg As String, Optional ByRef pDisplay As Boolean = False)
        Return

        Static bSuspend As Boolean
        Static lastCompanyFile As String
        If bSuspend Then Exit Sub
        On Error GoTo L2
        Dim a As String, b As String, d As String
        fnDebug("Write Err Entered " & pMsg, 5, False, True, False, False, False, False, 3000000)
        d = ""
        On Error Resume Next
        d = TheOrderID
        On Error GoTo L2

        a = Replace(pMsg, vbCrLf, vbTab)
        b = "" : b = Today & " " & TimeOfDay
        If ErrLogOpened Then

            If lastCompanyFile <> QBCompanyName AndAlso Not QBDCompanyFile = "" Then
                PrintLine(iErrLogFno, vbTab & vbTab & vbTab & vbTab & "Now using QB Company File Name=" & vbTab & QBDCompanyFile)
            End If

            d = ""
            Dim pMsg2 As String
            pMsg2 = b & vbTab & pMsg
            PrintLine(iErrLogFno, pMsg2)
        End If

        lastCompanyFile = QBDCompanyFile
L1:
        Return
L2:
        ern = Err.Number : erd = Err.Description
        Msg = "Write Err had an error, Err=" & ern & " " & erd
        If MyTesting Then
            Stop : Return
            Resume
        End If
        bSuspend = True
        MyMsgBox(Msg & NL & NL & "Writing of errors suspended")
        Resume L1

    End Sub

    ''' <summary>
    ''' Records a message and classifies it by its first tab-separated field. It counts errors and
    ''' warnings and sets the error level and the any-errors flag. It returns True only when pForce
    ''' is set and the severity is ERROR or CRITICAL.
    ''' </summary>
    Public Function DoErrors(ByVal Msg2user As String, ByVal Vb As Object, ByVal Msg2File As String, Optional ByRef pForce As Boolean = False, Optional ByVal pUseMyBox As Boolean = False, Optional ByVal pDoDontAsk As Boolean = True, Optional ByVal pCountErrs As Boolean = True, Optional ByVal pRetBDefault As Short = 1, Optional ByVal pSetSkip As Boolean = True) As Boolean
        Dim iUB As Short, sMsg As String, sMsgCalled As String, bDoErrors As Boolean, g() As String
        Dim sMsgLog As String = "Do Errors Entered " & Msg2user
        fnDebug(sMsgLog, 5, False, True, False, False, False, False, 3000000)
        bDoErrors = False
        If bDoErrors Then Return False

        RetB = False : sMsgCalled = ""
        ' sMsgCalled is the severity column; Split always yields at least one element, so g(0)
        ' exists even for an empty message.
        g = Split(Msg2File, vbTab) : iUB = UBound(g) : If iUB >= 0 Then sMsgCalled = g(0)
        If pCountErrs Then
            ' Counting tests the first four characters case-insensitively, but the level mapping
            ' below needs exact upper-case ERROR or WARNING. So ERRORS adds to TheCountsAR(0) yet
            ' sets no level.
            If UCase(Left(Msg2File, 4)) = "ERRO" Then
                TheCountsAR(0) += 1
            ElseIf UCase(Left(Msg2File, 4)) = "WARN" Then
                TheCountsAR(1) += 1
            ElseIf UCase(Left(Msg2File, 4)) = "CRIT" Then

            ElseIf UCase(Left(Msg2File, 4)) = "INFO" Then

            Else
                iUB = iUB
            End If

        End If

        sMsg = Replace(Msg2File, vbCrLf, vbTab)
        If MyTesting Then
            ' In testing, a record whose character after the first tab is = is treated as a
            ' program error: it is shown, and CloseEnd(True) is called.
            iUB = InStr(Msg2File, vbTab)
            If iUB > 0 AndAlso Mid(sMsg, iUB + 1, 1) = "=" Then
                Msg = CStr(False)
                fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)
                MsgBox(CStr("Pgm Error " & Msg))
                CloseEnd(True)
            End If
        End If
        If ErrLogOpened Then
            ' Line breaks are flattened to spaces so the record stays on one log line.
            sMsgLog = Replace(Msg2File, NL, " ")
            WriteErr(sMsgLog, False)
        Else
            sMsgLog = "Error log closed and msg =" & Msg2File
            fnDebug(sMsgLog, 5, False, True, False, False, False, False, 3000000)
            ' With the log closed, the user sees the Msg2user text in a modal box instead.
            MsgBox("Error log closed and msg =" & Msg2user)
        End If
        RetB = pRetBDefault
        iErrLvl = False
        ' CRITICAL is matched by prefix; ERROR, WARNING and INFO are matched exactly and map to 9,
        ' 6 and 2, with CRITICAL at 10. Anything else keeps the value reset above.
        If Left(sMsgCalled, 4) = "CRIT" Then
            iErrLvl = 10
        ElseIf sMsgCalled = "ERROR" Then
            ' ERROR also sets the global SkipSPLs unless the caller passes pSetSkip = False.
            If pSetSkip Then SkipSPLs = True
            iErrLvl = 9
        ElseIf sMsgCalled = "WARNING" Then
            iErrLvl = 6
        ElseIf sMsgCalled = "INFO" Then
            iErrLvl = 2
        End If
        ' This call can only set bAnyTransErrs, never clear it.
        If iErrLvl >= iThreshIsErr Then
            bAnyTransErrs = True
        End If
        RetB = pRetBDefault
        Dim bRet As Boolean
        ' Trace: pForce True with CRITICAL gives level 10, both tests pass, and bRet is True.
        ' WARNING gives 6 and bRet False. Without pForce the result is False.
        If pForce Then
            If sMsgCalled = "ERROR" OrElse sMsgCalled = "WARNING" OrElse sMsgCalled = "INFO" OrElse iErrLvl >= 2 Then
                If sMsgCalled = "ERROR" OrElse sMsgCalled = "WARNING" OrElse iErrLvl >= 6 Then
                    bRet = sMsgCalled = "ERROR" OrElse iErrLvl >= 9
                Else
                    bRet = False
                End If
            End If
        End If
        If bRet Then DoErrors = True
        Return DoErrors
    End Function

    ''' <summary>
    ''' Adds Rec# and Name lines to the user text and builds the record: code, counter, name, RefNo,
    ''' then that text. pErrCode is ByRef, so an empty variable passed in comes back as ERROR.
    ''' </summary>
    Public Function DoErrorsNoReturnStdCancel(ByRef pMsg As String, ByRef pErrCode As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate, Cancel to STOP process", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNoCancel, Optional ByRef pTermOn As Short = MsgBoxResult.No, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Object = 1, Optional ByRef pSetSkip As Boolean = True, Optional ByRef pForm As Object = Nothing) As Boolean
        RetB = False
        Dim sErrCode As String
        Dim pMsgErrCode As String = pMsg & NL & "Rec#=" & InCntWorkingOn & ", Name=" & TheName & " "
        If pErrCode = "" Then pErrCode = "ERROR"
        sErrCode = pErrCode & vbTab & InCntWorkingOn & vbTab & TheName & vbTab & TheRefNo & vbTab & pMsgErrCode
        DoErrorsNoReturnStdCancel = DoErrorsNoReturn(pMsgErrCode, sErrCode, pMsgYesNo, pVbYesNo, pTermOn, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)
    End Function

    Public Function DoErrorsNoReturnStd(ByRef pMsg As String, ByRef pErrCode As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNo, Optional ByRef pTermOn As Short = MsgBoxResult.No, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Short = MsgBoxResult.Ok, Optional ByRef pSetSkip As Boolean = True, Optional ByRef pForm As Object = Nothing) As Boolean
        RetB = False
        Dim pMsgErrCode As String = pMsg & NL & "Rec#=" & InCntWorkingOn & ", Name=" & TheName & " "
        If pErrCode = "" Then pErrCode = "ERROR"
        pMsgErrCode = pErrCode & vbTab & InCntWorkingOn & vbTab & TheName & vbTab & TheRefNo & vbTab & pMsgErrCode
        ' Unlike the StdCancel form, the plain pMsg goes out as the user text; the Rec# and Name
        ' lines appear only inside the record.
        Return DoErrorsNoReturn(pMsg, pMsgErrCode, pMsgYesNo, pVbYesNo, pTermOn, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)
    End Function

    Public Function DoErrorsNoReturnCancelStopSkip(ByRef pMsg As String, ByRef pErrCode As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate, Cancel to STOP process", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNoCancel, Optional ByRef pTermOn As Short = MsgBoxResult.No, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Short = MsgBoxResult.Ok, Optional ByRef pSetSkip As Boolean = True, Optional ByRef pForm As Object = Nothing) As Boolean
        RetB = False
        Dim pMsgErrCode As String = pMsg & NL & "Rec#=" & InCntWorkingOn & ", Name=" & TheName & " "
        If pErrCode = "" Then pErrCode = "ERROR"
        pMsgErrCode = pErrCode & vbTab & InCntWorkingOn & vbTab & TheName & vbTab & TheRefNo & vbTab & pMsgErrCode
        ' Passes -8 as the termination choice in place of pTermOn.
        DoErrorsNoReturnCancelStopSkip = DoErrorsNoReturn(pMsg, pMsgErrCode, pMsgYesNo, pVbYesNo, -8, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)
    End Function

    Public Function DoErrorsNoReturnCancelStop(ByRef pMsg As String, ByRef pErrCode As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate, Cancel to STOP process", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNoCancel, Optional ByRef pTermOn As Short = MsgBoxResult.No, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Short = MsgBoxResult.Ok, Optional ByRef pSetSkip As Boolean = True, Optional ByRef pForm As Object = Nothing) As Boolean
        Dim sName As String = ""
        RetB = False
        Dim pMsgErrCode As String = pMsg & NL & "Rec#=" & InCntWorkingOn & ", Name=" & TheName & " "
        If pErrCode = "" Then pErrCode = "ERROR"
        ' The name column holds TheRefNo, or TheName when there is no RefNo, and no separate RefNo
        ' column follows. For example, counter 3, empty RefNo and name X give
        ' ERROR<tab>3<tab>X<tab>text.
        sName = TheRefNo
        If sName = "" Then sName = TheName
        pMsgErrCode = pErrCode & vbTab & InCntWorkingOn & vbTab & sName & vbTab & pMsgErrCode
        DoErrorsNoReturnCancelStop = DoErrorsNoReturn(pMsg, pMsgErrCode, pMsgYesNo, pVbYesNo, pTermOn, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)
    End Function

    Public Function DoErrorsNoReturnQuick(pMsg As String, Optional pVbYesNo As MsgBoxStyle = MsgBoxStyle.OkCancel, Optional pProgram As String = "") As MsgBoxResult
        ' The record has an empty name column, two adjacent tabs, after the counter.
        Dim pMsgErrCode As String = "ERROR" & vbTab & InCntWorkingOn & vbTab & vbTab & pMsg
        Dim pMsgYesNo As String = "Enter OK to continue. "
        Dim pVbYesNo1 As Short = MsgBoxResult.Ok
        Dim pTermOn As Short = -5
        Dim pForce As Boolean = True
        Dim pUseMyBox As Boolean = False
        Dim pDoDontAsk As Boolean = True
        Dim pRetBDefault As Object = 1
        Dim pSetSkip As Boolean = True
        Dim pForm As Object = Nothing
        DoErrorsNoReturn(pMsg, pMsgErrCode, pMsgYesNo, pVbYesNo1, pTermOn, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)

        ' Returns Ok whatever DoErrorsNoReturn reports.
        Return MsgBoxResult.Ok
    End Function

    ''' <summary>
    ''' Common sink for the DoErrorsNoReturn wrappers, WriteLog failures and MyMsgBox. It logs the
    ''' record through fnDebug and sets the main form's status text, and shows no dialog. bRet keeps
    ''' its default, so every caller gets False.
    ''' </summary>
    Public Function DoErrorsNoReturn(ByRef pMsg1 As String, ByRef pMsg2 As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNo, Optional ByRef pTermOn As Short = MsgBoxResult.No, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Object = 1, Optional ByRef pSetSkip As Boolean = True, Optional ByRef pForm As Object = Nothing) As Boolean
        RetB = False
        Dim bRet As Boolean
        Dim bDoErrors As Boolean = False
        Dim sMsg As String = "Do Errors No Return Entered " & pMsg2
        fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)

        ' The status text is set on every call, whatever the severity of the record.
        formMain.lblStatusMessage.Text = "Encountered some errors during cycle.  Will retry at next cycle time."
        Return bRet
    End Function

    Public Function DoErrorsNoReturnNoTerm(ByRef pMsg As String, ByRef pMsg2 As String, Optional ByRef pMsgYesNo As String = "Hit YES to continue, NO to terminate", Optional ByRef pVbYesNo As Short = MsgBoxStyle.YesNo, Optional ByRef pTermOn As Short = -8, Optional ByRef pForce As Boolean = False, Optional ByRef pUseMyBox As Boolean = False, Optional ByRef pDoDontAsk As Boolean = True, Optional ByRef pRetBDefault As Object = 1, Optional ByRef pSetSkip As Boolean = False, Optional ByRef pForm As Object = Nothing) As Boolean
        ' Forwards with this form's own defaults: -8 as the termination choice and pSetSkip False.
        DoErrorsNoReturnNoTerm = DoErrorsNoReturn(pMsg, pMsg2, pMsgYesNo, pVbYesNo:=pVbYesNo, pTermOn:=pTermOn, pForce:=pForce, pUseMyBox:=pUseMyBox, pDoDontAsk:=pDoDontAsk, pRetBDefault:=pRetBDefault, pSetSkip:=pSetSkip, pForm:=pForm)
    End Function

    ''' <summary>
    ''' Routes the prompt into DoErrorsNoReturn as an ERROR record with blank counter, name and
    ''' RefNo columns, and shows no message box here.
    ''' </summary>
    Function MyMsgBox(ByVal Prompt As String, Optional ByVal Buttons As Microsoft.VisualBasic.MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As String = "") As Object
        Dim bRet As Boolean
        Dim pMsgErrCode As String = "ERROR"
        Dim pMsg1 As String = pMsgErrCode & vbTab & vbTab & vbTab & Prompt
        Dim pMsgYesNo As String = ""
        Dim pVbYesNo As Short = Buttons
        Dim pTermOn As Short = -4
        Dim pForce As Boolean = True
        Dim pUseMyBox As Boolean = False
        Dim pDoDontAsk As Boolean = True
        Dim pRetBDefault As Object = 1
        Dim pSetSkip As Boolean = True
        Dim pForm As Object = Nothing
        bRet = DoErrorsNoReturn(Prompt, pMsg1, pMsgYesNo, pVbYesNo, pTermOn, pForce, pUseMyBox, pDoDontAsk, pRetBDefault, pSetSkip, pForm)
        Buttons = pVbYesNo
        ' CInt maps False to 0 and True to -1; that value, stored in RetB, is what the caller
        ' receives.
        RetB = CInt(bRet)
        Return RetB
    End Function
End Module
End Namespace
