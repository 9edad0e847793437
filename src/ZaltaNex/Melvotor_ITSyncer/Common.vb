Option Strict Off
Option Explicit On

Imports System.IO
Imports ZaltaNex.ErrorLogHandling
Imports ZaltaNex.QBDAccess


Namespace ZaltaNex.Melvotor_ITSyncer
Module Common

    '<<<<<<<<<<<<<Members>>>>>>>>>>>>>>>>>>>>>>

    Public svADCurrentVersion As System.Version
    Public dtNextSyncTime As Date
    Public currentRALRIRENServerDateTime As Date

    Public booFullUploadSyncOfSpecificEntity As Boolean = False
    Public booFullDownloadSyncOfSpecificEntity As Boolean = False
    Public booFullSyncInventorySites As Boolean = False
    Public booFullSyncItemSites As Boolean = False
    Public booFullSyncPaymentTerms As Boolean = False
    Public booFullSyncCustomers As Boolean = False
    Public booFullSyncCustomerTypes As Boolean = False
    Public booFullSyncPriceLevels As Boolean = False
    Public booFullSyncSalesOrders As Boolean = False
    Public booFullSyncPurchaseOrders As Boolean = False
    Public booFullSyncSalesTransactions As Boolean = False
    Public booFullSyncItems As Boolean = False
    Public booFullSyncSalesReps As Boolean = False

    Public booRightNetworks As Boolean = False
    Public booCheckQBRunningBeforeStartingRALRIREN As Boolean = False
    Public booADIsNetworkDeployed As Boolean = True


    Public collectionFromQB As Collection

    Public StartDateTime As DateTime

    ''' <summary>
    ''' Clearing TheDebugFFN makes fnDebug build a new log name the next time it opens the file.
    ''' </summary>
    Public TheDebugFN As String
    Public TheDebugFFN As String
    Public SaveTheDebugFFN As String

    ' Decl for file errors
    Public Const ErrFileLockedEn As Short = 75
    Public Const ErrFileNotFound As Short = 53 ' = File not found
    Public Const ErrFileAlreadyOpened As Short = 56

    Public bAnyTransErrs As Boolean
    Public iThreshIsErr As Short


    Public SkipSPLs As Boolean

    ' debug
    Public Const ErrorLvlEn As Short = 9
    Public Const WarningLvlEn As Short = 6
    Public Const InfoLvlEn As Short = 2
    Public Const CritLvlEn As Short = 10

    Public iErrLvl As Short

    Public TheName As String
    Public TheRefNo As String
    Public TheOrderID As String
    Public OrderIdStr As String
    Public TheAmt As String
    Public TheDate As String
    Public TheDateStrOurFormat As String


    Public Const NIL = ""
    Public Const SP = " " ' added a blank
    Public Const SP2 = SP & SP
    Public Const SP3 = SP2 & SP
    Public Const SP4 = SP2 & SP2
    Public Const Slash = "\"
    Public Const backSlash = "\"
    Public Const T = vbTab
    Public Const TS2 = T & T
    Public Const TS3 = TS2 & T
    Public Const TS4 = TS2 & TS2
    Public Const Colon = ":"


    Public Ern As Integer
    Public RetB As Integer
    Public AddrAR() As String
    Public BAddrAR() As String
    Public SAddrAR() As String
    Public iAd As Integer

    Public Const AddrLinesEn As Short = 5

    ''' <summary>
    ''' Constants that share a value name the same slot.
    ''' </summary>
    Public Const AddrTypeEn As Short = 10
    Public Const AddrNoteEn As Short = 11
    Public Const AddrNotesEn As Short = 11
    Public Const AddrCountyEn As Short = 12
    Public Const AddrCityEn As Short = 13
    Public Const AddrStateEn As Short = 14
    Public Const AddrCountrySubDivisionEn As Short = 14
    Public Const AddrZipEn As Short = 15
    Public Const AddrPostalCodeEn As Short = 15
    Public Const AddrCountryEn As Short = 16

    Public Const AddrMaxEn As Short = 20

    'esti
    Public Const PaySalesTaxDontKnowCon As Short = -33 ' 6th of 7
    Public Const PaySalesTaxDontKnow2Con As Short = -22
    Public Const PaySalesTaxNone As Short = -11 ' initially meanings of values that are negative

    Public Const MsgYesToRetry = "Hit Yes to Retry, No to TERMINATE"
    Public Const MsgYesToRetryCancel = "Hit Yes to Retry, No to TERMINATE, Cancel to cancel QB connection"
    Public Const MsgYesNoCancel = "YES to continue, NO to terminate, Cancel to abort"


    Public processRemoteConnector As Process
    Public TimerConnectionRunningSeconds As Integer


    Public Msg As String
    Public OSIsVista As Object

    Public osProductName As String
    Public RegisteredOwner As String
    Public RegisteredOrg As String
    Public OSCurrentVersion As String
    Public ComputerName As String

    Public RegistryDateFormat As String
    Public WindowsRegistryDateFormat As String
    Public WindowsRegistryDateTimeFormat As String
    Public Const ErrorC As String = "ERROR"
    Public Const Warning As String = "WARNING"
    Public Const Info As String = "INFO"
    Public Const Crit As String = "CRITICAL"

    Public Const ImpResTrnsEn As Short = 0
    Public Const ImpResCustEn As Short = 1
    Public Const ImpResItemEn As Short = 2
    Public Const ImpResOtherEn As Short = 3
    Public Const ImpResVendorEn As Short = 4
    Public Const ImpResOtherNameEn As Short = 5
    Public Const ImpResEmployeeEn As Short = 6
    Public Const ImpResAccntEn As Short = 7

    Public InCntWorkingOn As Integer

    ''' <summary>
    ''' Points the caller's variable at a new, empty Collection. Other references to the old one
    ''' keep their items.
    ''' </summary>
    Public Sub CollectionClear(ByRef pCol As Collection)
        pCol = New Collection
    End Sub


#Region "Common VBA Functions"

    ''' <summary>
    ''' Validates a numeric string. Returns True on a pass; on a failure pOutReason says why. pS is
    ''' ByRef and may be rewritten: commas, "$" and outer blanks are stripped when pFixVal is set,
    ''' and excess decimals are trimmed. A pMaxDec below 0 (the default is -5) skips the decimal
    ''' check.
    ''' </summary>
    Public Function CheckNumerics(ByRef pS As String, Optional ByRef pLow As Double = 0, Optional ByRef pHi As Double = 99999, Optional ByRef pBlankOK As Boolean = False, Optional ByRef pDecimalOk As Boolean = False, Optional ByRef pFixVal As Boolean = True, Optional ByRef pMaxDec As Short = -5, Optional ByRef pMaxDecIsErr As Boolean = False, Optional ByRef pOutReason As String = "") As Boolean
        CheckNumerics = False
        ' NO QB Calls - No DEBUG Calls

        Dim i As Integer
        Dim j As Integer
        Dim S3 As String = ""
        Dim dVal As Double

        ' 11/2013 We are finding Err caught here with 1st parameter 1234.1234.12234
        ' is the problem that Val takes out first "." (Or) /" ,"  from pS string?

        On Error GoTo EDI_Err
        pOutReason = ""

        If pFixVal Then
            ' remove commas and $ and Trim
            pS = Trim(Replace(Replace(pS, ",", ""), "$", ""))
        End If

        ' A blank string passes only when pBlankOK is set, and it is never range-checked.
        If pS = "" Then
            CheckNumerics = pBlankOK
            If Not pBlankOK Then pOutReason = "Is Blank"
            Exit Function
        End If

        ' Val stops at the first character it cannot read, so IsNumeric must pass first; otherwise
        ' "12abc" would be read as 12.
        If Not IsNumeric(pS) Then
            pOutReason = "Not numeric"
            Exit Function
        End If

        If pDecimalOk Then
            dVal = Val(pS)
        Else
            ' Assigning to an Integer rounds to the nearest whole number, with halves going to
            ' even: "2.5" checks as 2 and "3.5" as 4. Values beyond Integer range raise an
            ' overflow that goes to EDI_Err.
            i = Val(pS)
            dVal = i
        End If

        ' pLow always applies. A pHi of 0 means no upper limit. The default range is 0 to 99999.
        If dVal < pLow Or (dVal > pHi AndAlso pHi <> 0) Then
            pOutReason = "Out of valid Range"
            Exit Function
        End If
        If pMaxDec > -1 Then

            Dim aDecimalSplit() As String = Split(pS, ".")
            Dim DecLen As Integer

            j = UBound(aDecimalSplit)
            ' Decimals are counted from the text after the first ".", so "1.50" has 2. With
            ' pMaxDec = 1, pS becomes "1.5": the value is formatted to pMaxDec places and trailing
            ' zeros are dropped. The result is True unless pMaxDecIsErr.
            If j > 0 Then ' Has Decimals
                ' Check the decimals length
                S3 = Format(Val(pS), "0." & StrDup(CInt(pMaxDec), "0"))
                DecLen = Len(S3)
                For i = DecLen To 1 Step -1
                    If Mid(S3, i, 1) <> "0" OrElse pMaxDec = 0 Then Exit For
                Next i
                S3 = Left(S3, i)
                If Right(S3, 1) = "." Then S3 = Left(S3, Len(S3) - 1)
                j = Len(aDecimalSplit(1))
                If j > pMaxDec Then ' Too many Decimals
                    pOutReason = "Exceed Max Decimals"
                    pS = S3 ' take'em off
                    CheckNumerics = Not pMaxDecIsErr
                    Exit Function
                End If
            End If
        End If

        CheckNumerics = True
EDI_Exit:
        Exit Function

' In testing, Stop breaks into the debugger and Resume retries the failing line. Otherwise the
' error is reported and the function returns False.
EDI_Err:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Item Parse EDI Err=" & Ern & " " & Erd
        If MyTesting Then
            Stop
            Resume
        End If
        DoErrorsNoReturn(Msg, ErrorC & vbTab & vbTab & vbTab & Msg, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
        Resume EDI_Exit

    End Function


    ''' <summary>
    ''' Gives the numeric value of pAmt through FixAmt, so blank or non-numeric text gives 0. pbGood
    ''' is True only for numeric text, or for blank text when pBlankIsErr is False. On an error the
    ''' result is 0.
    ''' </summary>
    Public Function FixVal(ByRef pAmt As String, Optional ByRef pbGood As Boolean = False, Optional ByRef pBlankIsErr As Boolean = True) As Double
        Dim bGood As Boolean
        ' 11/2013 We are finding Err caught here with 1st parameter 1234.1234.12234
        ' is the problem that Val takes out first "." string?
        On Error GoTo ErrL


        FixVal = Val(FixAmt(pAmt, bGood, pBlankIsErr))
        pbGood = bGood
        ' NO debug calls

        Exit Function
ErrL:
        Ern = Err.Number
        Erd = Err.Description

        Msg = "Fix Val err=" & Ern & " " & Erd
        If MyTesting Then
            Stop
            Resume
        End If

    End Function

    ''' <summary>
    ''' Returns pAmt unchanged when it is numeric, otherwise "0". pAmt itself is not modified.
    ''' </summary>
    Public Function FixAmt(ByRef pAmt As String, Optional ByRef pbGood As Boolean = False, Optional ByRef pBlankIsErr As Boolean = True) As String
        ' NO debug calls
        Dim i As Integer
        Dim S1 As String
        S1 = pAmt
        On Error GoTo L1


        'Mod 12/2011 had ByVal as property null and pAmt errored even though supposed to be Varient and pAmt always string
        ' The purpose of FixAmt is if you pass in the null object then it change'em to "0"
        S1 = "0"
        If Len(pAmt) = 0 Then
            ' IsNothing on a Boolean is always False, so these checks always pass. A blank with
            ' pBlankIsErr set leaves pbGood as it was passed in.
            If Not IsNothing(pbGood) Then
                i = i
                If pBlankIsErr Then
                    ' blank stays as "0"
                Else
                    pbGood = True
                End If
            End If

        Else
            If Not IsNumeric(pAmt) Then
                If Not IsNothing(pbGood) Then
                    pbGood = False
                End If
                ' Assigning 0 to the String stores "0".
                S1 = 0 '  subtle change 8/2014 not wanting to init to "0.00" until later
            Else
                If Not IsNothing(pbGood) Then
                    pbGood = True
                End If
                S1 = pAmt
            End If
        End If
Ex:
        FixAmt = S1

        Exit Function
L1:
        Ern = Err.Number
        Erd = Err.Description

        Msg = "Fix Amt err=" & Ern & " " & Erd
        If MyTesting Then
            Stop
            Resume
        End If

        Resume Ex

    End Function

#End Region


#Region "File Access"

    Public intRegularSyncStartMinute As Integer = 99
    Public intPartialSyncIntervalMinutes As Integer = 30
    Public intPartialSyncIntervalMinutesForUploads As Integer = 30
    Public intPartialSyncIntervalMinutesForDownloads As Integer = 30
    Public intSyncMessageMaxLength As Integer = 5000

    Public booUserForcingSync As Boolean = False

    Public strRegularSyncDays As String = "123456" 'M T W T F S S start with a 1
    Public intBeginSyncHourInLocalTime As Short = 6

    Public intEndSyncHourInLocalTime As Short = 18

    Public dtLastCheckedRALRIRENForDaysOrHours As Date = Date.Now

    ''' <summary>
    ''' A time-only literal carries the date 1/1/0001, so this equals an unset Date.
    ''' </summary>
    Public Const DateNilCon = #12:00:00 AM# 'likely the same as DateNull
    Public Const ToModDate = #1/19/2038 11:59:00 PM#

    Public TheErrFn As String = "Trns" ' Or customer or whatever this is 
    Public TheErrFFn As String = ""

    ''' <summary>
    ''' fnDebug drops any call whose pLevel is above this; every call in this module uses 5.
    ''' </summary>
    Public DebugLevel As Short = 5

    Public iFnDebugFileNo As Short = 111 'just always has to be # for Debug

    Public DoingTrns As String = ""

    ''' <summary>
    ''' True only when run from one of two fixed folders, compared case-insensitively. It turns
    ''' error handlers into debugger breaks and drops the timestamp from the debug log name.
    ''' </summary>
    Public MyTesting As Boolean = My.Application.Info.DirectoryPath.ToLower.Contains("n:\accntcodepackaging\") OrElse My.Application.Info.DirectoryPath.ToLower.Contains("n:\accnt\code\")
    Public MyComputer As Boolean = MyTesting
    Public NL As String = vbNewLine
    Public Erd As String = ""
    Public AppVer As String = My.Application.Info.Version.ToString
    Public booPutInStartUp As Boolean = True
    Public booCheckForUpdate As Boolean = True
    Public Const DateNullCon As Date = #12:00:00 AM# ' used where we want a blank date
    Public Row As String = ""


    ''' <summary>
    ''' fnDebug starts a new log file when its current path is not under this folder.
    ''' </summary>
    Public RALRIRENCompanyDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\RALRIREN QB Melvotor-IT Syncer"

    Public RALRIRENCompanyPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\RALRIREN QB Melvotor-IT Syncer"
    Public RALRIRENDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\RALRIREN QB Melvotor-IT Syncer"
    Public RALRIRENProgramPath As String = ""
    Public RALRIRENConfigFileName As String = "RALRIRENConfig.txt"
    Public QBSDKProgramDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Intuit\QuickBooks"
    Public IntuitInstanceFinderLogDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Intuit\InstanceFinder"
    Public SupportedQBXMLVersion As String = ""

    Public booExitImmediately As Boolean = False
    Public intConnectionTimeout As Integer = 20
    Public intConnectionTimeoutPing As Decimal = 0.2D
    Public booSyncingCurrentlyInProgress As Boolean = False
    'autoupdate settings
    Public strCDATALogFilePath As String = ""
    Public strRemoteConnectorPassword As String = "<remote-connector-password>"
    'uploadas
    Public booUploadLogs As Boolean = False
    'Debug mode, for logging
    Public intLogVerbosity As Integer = 1 ' 'is manually set in ini file at this time
    Public strGlobalPort As String = "8119"

#Region "Compile Settingsq"

    Public FormatAmt As String = "0.00"
    Public WhereAt As String = ""

    Public ThisPV As Integer = 9
    'esti
    Public Declare Auto Function FindWindow Lib "user32.dll" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

    Function fnDebug(ByRef pID As String, Optional ByVal pLevel As Short = 5, Optional ByVal pJustData As Boolean = False, Optional ByVal pOpen As Boolean = True, Optional ByVal pClose As Boolean = False, Optional ByVal pMayBeOpened As Boolean = False, Optional ByVal pReset As Boolean = False, Optional ByVal pForceNewSuffix As Boolean = False, Optional ByVal pMaxRecsPerFile As Integer = 3000000) As Boolean
        '  /IMPORTANT/ Debug level is set at start of Common.Vb (only here) at this time

        '/IMPORTANT/
        ' !DONT call fatal errors in here!!! 
        '/IMPORTANT/
        Static bCantWriteDebug As Boolean
        Static DebugOpenIO As Boolean
        Static DebuggMayBeOpen As Boolean
        Static DebugOpening As Boolean
        Static DebugCloseing As Boolean
        Static DebugWasIOOpen As Boolean
        Static dTManyDebuggs As Double
        Static sBehind As String = ""
        Static FileCnt As Integer
        Static nBehind As Integer ' number of lines written to the current log file
        Static sSaveTheDebugFFN As String
        Static DebugStream As TextWriter
        Dim iPos As Integer = 0
        Dim S1 As String
        Dim S2 As String
        Dim S3 As String = ""
        Dim dbTimer As Object ' Currently float/Double
        Dim dTimeSinceLast As Double ' Time in ms since last call
        Dim TimeOfThisDebug As String ' Current date & last

        ' fnDebug exists to help with Programmer testing.
        ' vars:
        '    pID - the string to be written to the debug log
        '    pLevel = level of testing, the lower the fewer number of debug statements executed
        '    pMayBeOpened = close the debug log file first if it is open
        '    pClose = close the debug log file after writing this line
        '    example:  fnDebug("I will now enter Loop "  & loopCounter & " times.", 5 , True , True, false,False)


        Dim iRetryCnt As Short

        If bCantWriteDebug Then
            Return False
        End If
        ' This flag is set while a write is in progress, so a nested call made before this one
        ' finishes is dropped rather than opening a second writer on the same file.
        If DebuggMayBeOpen Then
            Return False
        End If
        TimeOfThisDebug = pID
        On Error GoTo FnDebugErrChk

        If pLevel > DebugLevel Then
            Exit Function
        End If

        ' Timer counts seconds since midnight. S2 is the gap since the previous written line, e.g.
        ' 3.5 s gives "0003.50000". After midnight the gap comes out negative.
        dbTimer = Microsoft.VisualBasic.Timer
        dTimeSinceLast = dbTimer - dTManyDebuggs

        If dTManyDebuggs = 0 Then
            S2 = "0000.00"
        Else
            S2 = Format(dbTimer - dTManyDebuggs, "0000.00000")
        End If

        DebuggMayBeOpen = True
        If pMayBeOpened Then
            On Error Resume Next
            If DebugStream IsNot Nothing Then
                DebugStream.Close()
                DebugStream.Dispose()
            End If
            On Error GoTo FnDebugErrChk
        End If

        TimeOfThisDebug = Today.Date & SP & TimeOfDay & SP & S2 & "-" & pID & SP & WhereAt
        If TheDebugFFN IsNot Nothing Then
            ' If the data path has changed since the file was named, a new file is started under
            ' the current path.
            If Not TheDebugFFN.Contains(RALRIRENCompanyDataPath) Then
                DebugOpenIO = False
                TheDebugFFN = ""
            End If
        End If
        If Not DebugOpenIO Then

            If TheDebugFFN = "" Then
                'Adding the date and time that the debug log was created in the log name.
                'don't recreate the name after it was already created.
                If Not MyTesting Then
                    ' The start-time stamp is built once per run, so every file after a switch
                    ' shares it: Debug_yyyyMMdd_HHmmss_0.Log, then _1, _2. StartDateTime must be
                    ' set before the first call. In testing the stamp is left out, giving
                    ' Debug_0.Log.
                    If sSaveTheDebugFFN = "" Then
                        sSaveTheDebugFFN = "_" & Format(StartDateTime, "yyyyMMdd_HHmmss")
                    End If
                End If

                TheDebugFN = "Debug" & sSaveTheDebugFFN & "_" & FileCnt & ".Log"

                TheDebugFFN = RALRIRENCompanyDataPath & backSlash & TheDebugFN
                ' Append mode: an existing file of the same name is extended, not replaced.
                DebugStream = New StreamWriter(TheDebugFFN, True)

                DebugStream.WriteLine(Today.Date & SP & TimeOfDay & SP & QBDAccess.Program & SP & My.Application.Info.AssemblyName & SP & My.Application.Info.DirectoryPath & T & "Testing=" & MyTesting & T & "PP=" & RALRIRENProgramPath)
                DebugOpenIO = True
            Else
                If Not pOpen Then
                    On Error Resume Next
                End If

                DebugStream = New StreamWriter(TheDebugFFN, True)
                On Error GoTo FnDebugErrChk     'if the file is already open
                DebugOpenIO = True
            End If

        ElseIf pOpen = True Then
            'Files don't get opened twice in a row
            On Error Resume Next
            DebugStream = New StreamWriter(TheDebugFFN, True)
            DebugOpenIO = True
        ElseIf pOpen = False Then
            iPos = iPos
            'Otherwise do nothing to it
        End If
        On Error GoTo FnDebugErrChk     'if the file is already open

        ' Text queued by a failed write is written ahead of the new line.
        If sBehind <> "" Then
            DebugStream.WriteLine(sBehind)
            sBehind = ""
            nBehind = nBehind + 1
        End If

        'wants to write the record to the debug log/file
        If pJustData Then
            DebugStream.WriteLine(pID)
            nBehind = nBehind + 1

        Else
            S1 = ""
            If iRetryCnt > 0 Then
                S1 = S1 & " ---DebugRetryCnt=" & iRetryCnt
            End If

            If pReset Then
                S1 = S1 & "---DEBUGRESET---"
            End If
            DebugStream.WriteLine(TimeOfThisDebug & S1)
            nBehind = nBehind + 1

        End If
        ' Put in a break line if previous line was more than a few seconds helping to chunk the log a bit

        If dTimeSinceLast > 25 AndAlso dTManyDebuggs > 0 Then
            DebugStream.WriteLine(">>>>>>>>>>>>>>>>>>>||||||||||<<<<<<<<<<<<<<<<<<<<<<<")
            nBehind = nBehind + 1
        End If

        If pClose Then
            S3 = "Closing "
            If DebugStream IsNot Nothing Then
                ' AndAlso binds tighter than OrElse. A new file is started when more than
                ' pMaxRecsPerFile lines have gone to this file and this call is not raw data, or
                ' whenever pForceNewSuffix is set. The count is only checked on a closing call.
                If nBehind > pMaxRecsPerFile AndAlso Not pJustData OrElse pForceNewSuffix Then
                    '///// TIME TO SWITCH FILES TO A LOG FILE WITH A HIGHER SUFFIX value/////
                    FileCnt += 1
                    DebugStream.WriteLine(Today & SP & TimeOfDay & SP & S2 & "- Switching Debug log to Suffix=" & FileCnt)
                    nBehind = 0
                    DebugOpenIO = False
                    TheDebugFN = ""
                    TheDebugFFN = ""
                End If
                DebugStream.Flush()
                DebugStream.Dispose()
                DebugStream = Nothing
                DebugOpenIO = False ' designed so that on next entry the next log file is opened on 1st Write or swap
            End If
        Else
            ' Each line is flushed while the writer stays open, so the log survives a crash.
            DebugStream.Flush()
            iPos = iPos ' file is not closing so do nothing
        End If

        DebuggMayBeOpen = False
        DebugCloseing = pClose
        DebugOpening = pOpen
        DebugWasIOOpen = DebugOpenIO


        dTManyDebuggs = dbTimer
        Return True

FnDebugErrChk:
        ' Err might come from debug open (file not found) or writing  to locked file.

        Ern = Err.Number
        Erd = Err.Description

        iRetryCnt += 1
        Msg = "Fndebug Err=" & Ern & " " & Erd & " File#=" & iFnDebugFileNo & " name=" & TheDebugFFN

        Dim j As Integer ' hardcoded limit
        Dim k As Integer ' hardcoded retry time

        ' These limits are fixed: at most 4 retries on a locked file, sleeping 5, 10, 15 then 20
        ' seconds (k * iRetryCnt). iRetryCnt is local, so the count starts again on each call.
        j = 5
        k = 5
        If j > 30 Then j = 30
        If k > 10 Then
            k = 10
        End If
        If k < 0 Then
            k = 1
        End If

        ' if opening error because file is already open then note it in the debug file and go on
        If Ern = ErrFileAlreadyOpened OrElse Ern = 55 OrElse InStr(Erd, "File already open") > 0 Then
            DebugStream.WriteLine(Today & SP & TimeOfDay & SP & S2 & "-" & "**********Debug already opened*****************" & SP & WhereAt)

            Resume Next
        End If

        If (Ern = ErrFileLockedEn) AndAlso (iRetryCnt < j) Then
            Msg = "Debug File is locked " & Msg
            S1 = formMain.lblMsg.Text
            formMain.lblMsg.Text = "Debug file locked - sleep " & iRetryCnt & " seconds then will retry"
            formMain.lblMsg.Refresh()
            GoToSleep(k * iRetryCnt)
            formMain.lblMsg.Text = S1
            formMain.lblMsg.Refresh()
            Resume
        End If
        'The following only puts out a message to end the fnDebug writing because file could not complete writing

        Msg = Msg & NL & NL & "Debug log tracing turned off"

        DebuggMayBeOpen = False
        If MyTesting Then Stop
        ' The failed line and the error are queued in sBehind and written ahead of the next line
        ' that succeeds.
        sBehind = sBehind & TimeOfThisDebug & "===" & Msg & NL
        ' Any error other than a lock lands here with iRetryCnt = 1 and returns False. Logging is
        ' switched off for the rest of the run only after the fifth lock failure in a row within
        ' one call.
        If iRetryCnt < j Then

            Return False
        End If
        'Prevents any further error alerts from running.  Notification that file writing has failed
        bCantWriteDebug = True
        MyMsgBox(Msg, MsgBoxStyle.Critical, "")

    End Function

    Function SlashAdd(ByVal pS As String, Optional ByVal pChar As String = Slash) As String
        ' Adds pChar to the end of a non-blank path that does not already end with it
        If pS <> "" AndAlso Not pS.EndsWith(pChar) Then
            Return pS & pChar
        Else
            Return pS
        End If
    End Function

    ''' <summary>
    ''' Reads OS and regional settings from the registry into module fields. Always returns True.
    ''' </summary>
    Public Function DoEnviron() As Boolean
        Dim Habits As String = ""

        RegisteredOwner = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion", "RegisteredOwner", "").ToString()
        RegisteredOrg = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion", "RegisteredOrganization", "").ToString()
        osProductName = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion\", "ProductName", "").ToString()
        OSCurrentVersion = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Microsoft\Windows NT\CurrentVersion", "CurrentVersion", "").ToString()

        ' short date setting from the registry
        RegistryDateFormat = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\International\", "sShortDate", "")


        ' A blank short-time setting falls back to "h:mm tt", so WindowsRegistryDateTimeFormat
        ' reads like "M/d/yyyy h:mm tt".
        Habits = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Control Panel\International\", "sShortTime", ""))
        If Habits = "" Then Habits = "h:mm tt"

        WindowsRegistryDateTimeFormat = RegistryDateFormat & " " & Habits

        ' OSIsVista is set True when the product name contains VISTA or "Windows 7", starts with
        ' "Windows Server (R) 2008", or CurrentVersion reads 6 or higher (e.g. "6.1"). It is never
        ' set False, so otherwise it stays Nothing.
        If Not (InStr(UCase(osProductName), "VISTA") <= 0 AndAlso Left(osProductName, Len("Windows Server (R) 2008")) <> "Windows Server (R) 2008" AndAlso Val(OSCurrentVersion) < 6) OrElse InStr(osProductName, "Windows 7") <> 0 Then
            'Vista or later
            OSIsVista = True
        End If
        Dim FExit As Boolean = True
        Dim sExitMsg As String = "Do Environ Exit " & FExit & " "
        fnDebug(sExitMsg, 5, False, True, False, False, False, False, 3000000)
        Return FExit
    End Function

    ''' <summary>
    ''' Only the first call opens the file and time-stamps its line. The rest pass pJustData with
    ''' pOpen False, so they write raw lines to the writer that is already open.
    ''' </summary>
    Function EnvironWrites() As Boolean ' writes environment details to the debug file
        Dim HabitCh As Short
        Dim RiChVst As String
        Dim S2 As String = "Environ Writes Start"
        fnDebug(S2, 5, False, True, False, False, False, False, 3000000)
        S2 = "Environ: ComputerName=" & ComputerName
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: RALRIRENCompanyDataPath=" & RALRIRENCompanyDataPath
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: RALRIRENProgramDataPath=" & RALRIRENProgramPath
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: RegistryDateFormat=" & RegistryDateFormat
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: WindowsRegistryDateFormat=" & WindowsRegistryDateFormat
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: WindowsRegistryDateTimeFormat=" & WindowsRegistryDateTimeFormat
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: Sets"
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)

        S2 = "Environ: RegisteredOwner=" & RegisteredOwner
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "Environ: RegisteredOrg=" & RegisteredOrg
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "OSProductName=" & osProductName
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)
        S2 = "OSCurrentVersion=" & OSCurrentVersion
        fnDebug(S2, 5, True, False, False, False, False, False, 3000000)

        On Error Resume Next
        ' Environ(n) gives the nth variable as "name=value", and the blanks past the end are
        ' skipped. Up to 255 entries are written, stopping at the first error.
        For HabitCh = 1 To 255
            RiChVst = Environ(HabitCh)
            Ern = Err.Number
            Erd = Err.Description
            If Ern <> 0 Then
                Exit For
            End If
            If RiChVst <> "" Then
                fnDebug(RiChVst, 5, True, False, False, False, False, False, 3000000)
            End If
        Next

        S2 = "Environ: Writes End"
        fnDebug(S2, 5, False, False, False, False, False, False, 3000000)
        Return True

    End Function
    Public Sub CloseEnd(Optional ByVal pForceRestart As Boolean = False)
        ' closes the QuickBooks connection and ends the program, or restarts it

        Static sOnce As Boolean
        On Error Resume Next

        ' sOnce blocks re-entry while closing. On the restart path it stays True, so any later
        ' CloseEnd call in this run does nothing.
        If sOnce Then Exit Sub
        sOnce = True
        Dim S2 As String = "Close End Entered "
        fnDebug(S2, 5, False, True, False, False, False, False, 3000000)

        If Not pForceRestart Then
            CloseAll()
            ' End stops the process at once, without running Finally blocks or Dispose.
            sOnce = False
            End
        End If

        RestartRALRIRENClient()

    End Sub


    Public Sub CloseAll()
        Dim S2 As String = "Close All Entered "
        fnDebug(S2, 5, False, True, False, False, False, False, 3000000)
        ' Errors from QBClose are ignored so that shutdown carries on.
        On Error Resume Next
        QBClose("")

    End Sub

    ''' <summary>
    ''' Deletes files in pPath that match the pattern pFn, have an underscore in the name, and were
    ''' last written at least pDays calendar days ago. True is returned only when pDays is outside 0
    ''' to 998, in which case nothing is deleted; a finished scan returns False.
    ''' </summary>
    Function DeleteOldFiles(Optional ByRef pPath As String = "", Optional ByRef pFn As String = "", Optional ByRef pDays As Short = 7, Optional ByRef pSep As String = "_") As Boolean
        ' Searches pFn + "_" - file to see if it is old enough to delete
        DeleteOldFiles = False

        Dim iDaysDiff As Integer = 0
        Dim S3 As String
        Dim S94 As String
        Dim aParts() As String
        Dim FIN As String = ""
        Dim S2 As String = ""
        Dim FName As String = ""
        Dim FPath As String = ""
        On Error GoTo ErrL

        Dim FileInfo As FileInfo
        Dim files As FileInfo()
        Dim Directory As DirectoryInfo

        S2 = "Delete Old Files Entered " & pDays & ", " & pPath & ", " & pFn
        fnDebug(S2, 5, False, True, False, False, False, False, 3000000)

        If pDays > 998 OrElse pDays < 0 Then
            DeleteOldFiles = True
            GoTo Ex
        End If
        If Len(pPath) > 0 Then
            FPath = pPath
        End If
        If Len(pFn) > 0 Then
            FName = pFn
        End If
        ' A blank pPath becomes "\", which is the root of the current drive.
        If Right(FPath, 1) <> Slash Then
            FPath = FPath & Slash
        End If
        FIN = FPath & FName
        WhereAt = "DOF, FilFind " & FPath & " " & FName

        Directory = New DirectoryInfo(FPath)
        files = Directory.GetFiles(FName)
        For Each FileInfo In files
            S3 = FileInfo.FullName
            S94 = FileInfo.Name
            aParts = Split(S94, "_")
            ' A file whose name has no "_" is never deleted.
            If aParts.Count > 1 Then ' meaning 1 underscore at least (all old saves)
                ' DateDiff counts the midnights crossed, so a file written late yesterday is 1 day
                ' old. A pDays of 0 deletes every matching file.
                iDaysDiff = DateDiff(DateInterval.Day, FileInfo.LastWriteTime, Today)


                If iDaysDiff >= pDays Then
                    S2 = "Delete Old file " & S3
                    fnDebug(S2, 5, False, True, False, False, False, False, 3000000)
                    ' A file that cannot be deleted is skipped, and the scan continues.
                    On Error Resume Next
                    Kill(S3)
                    On Error GoTo ErrL
                End If
            End If
        Next
        WhereAt = ""

Ex:
        S2 = "Delete Old Files Exit " & DeleteOldFiles & " " & pDays

        fnDebug(S2, 5, False, True, False, False, False, False, 3000000)
        Exit Function

ErrL:
        ' WhereAt keeps the ErrX marker, so later debug lines carry it until it is reset.
        WhereAt = WhereAt & " ErrX"
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Delete old files err=" & Ern & " " & Erd

        If MyTesting Then
            Stop
            Resume
        End If
        fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)

        If MyTesting Then
            Stop
            Resume
        End If

        Resume Ex


    End Function
#End Region

#End Region

End Module
End Namespace
