Option Strict Off
Option Explicit On

Imports System.IO
Imports System.ServiceModel
Imports ZaltaNex.Melvotor_ITSyncer.ErrorLogHandling
Imports ZaltaNex.Melvotor_ITSyncer.QBDAccess


Namespace ZaltaNex.Melvotor_ITSyncer

''' <summary>
''' Index into DoUploadAR and FromModDateTimeQBDtAR. The numbers are the upload switch numbers, so
''' DoUploadAR(QBTypesEn.SalesOrders) and DoUploadAR(23) are the same switch.
''' </summary>
Public Enum QBTypesEn
    Customers = 0
    Items = 1
    InventorySites = 3
    ItemSites = 4
    SalesReps = 5
    Terms = 6
    ShipMethods = 7
    Deleted = 8 ' deleted transactions (partial sync only)
    PriceLevels = 9
    UOMs = 10
    CustomerTypes = 13
    JobTypes = 14
    DeletedLists = 16
    SalesTrans = 19 ' invoices
    PaymentTypeSalesTrans = 20 ' sales receipts
    InvoiceTypeSalesTrans = 21 ' credit memos
    SalesOrders = 23
    PurchaseOrders = 24
    SalesOrderTypeSalesTrans = 27 ' estimates
    SalesTransLineLinks = 29 ' linked transactions
End Enum

''' <summary>
''' Index into SyncIDUploadAR: the slot holding the open sync status record of an upload.
''' </summary>
Public Enum Eunmupc
    enumUC2RALRIRENCustomers = 0
    enumUC2RALRIRENItems = 1
    enumUC2RALRIRENInventorySites = 19
    enumUC2RALRIRENItemSites = 20
End Enum

''' <summary>
''' Values of Common.RetB.
''' </summary>
Public Enum eRetB
    Canceled = 2
End Enum

''' <summary>
''' Values of Common.intLogVerbosity.
''' </summary>
Public Enum eLogVerbosity
    Debug = 3
End Enum

Module MelvotorITSync

    '<<<<<<<<<<<<<Members>>>>>>>>>>>>>>>>>>>>>>

    ' RALRIREN credentials, read from the settings file
    Public MyCompanyId As Integer
    Public MyPW As String = ""
    Public MySPID As Integer
    Public MySPPW As String = ""

    ''' <summary>
    ''' The RALRIREN service client, made by Utilities.CreateCISMQBClient from the endpoint
    ''' "RALRIREN_QB_2015-06" in the application config.
    ''' </summary>
    Public client As RALRIREN.RALRIREN_V0001_001_QBClient

    ''' <summary>
    ''' Set by the Stop button; every step reads it after Application.DoEvents.
    ''' </summary>
    Public bStop As Boolean = False
    ''' <summary>
    ''' "F" full sync, "P" partial sync.
    ''' </summary>
    Public gblSyncType As String = "P"
    Public QBDCompanyFile As String = ""
    ''' <summary>
    ''' Earliest transaction date of a full sync: today less RALRIRENCompanyInfo.YearsTransactionHistory years.
    ''' </summary>
    Public FromTxnDateTime As Date = Today.AddYears(-1)
    Public IterationMax As Integer = 500
    Public ListBackSeconds As Integer = 60
    Public tbRecordsPerBlock_text As String = "50"
    ' 0 errors, 1 warnings
    Public TheCountsAR(1) As Integer

    ''' <summary>
    ''' Upload and download switches, by switch number (see QBTypesEn). 17 and 18 switch the list
    ''' and transaction steps on.
    ''' </summary>
    Public DoUploadAR(39) As Boolean
    Public DoDownloadAR(39) As Boolean
    Public SyncIDUploadAR(39) As Long
    Public SyncIDDownloadAR(39) As Integer
    Public FromModDateTimeQBDtAR(39) As Date

    ''' <summary>
    ''' The main form of the running program; the same instance as the default instance frmMain.
    ''' </summary>
    Public formMain As frmMain

    Public Const CfgCompanyID As String = "CompanyID"
    Public Const CfgCompanyPW As String = "CompanyPW"
    Public Const CfgSoftwarePartnerID As String = "SoftwarePartnerID"
    Public Const CfgSoftwarePartnerPW As String = "SoftwarePartnerPW"
    Public Const CfgQBCompanyFile As String = "QBCompanyFile"


    ''' <summary>
    ''' The start: logs the environment, deletes old logs, reads the settings file and shows the
    ''' main window. Without a complete settings file the window still opens and
    ''' lblStatusMessage says what is missing.
    ''' </summary>
    <STAThread()>
    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        My.Forms.frmMain.lblStatusMessage.Text = StartUp()
        Application.Run(My.Forms.frmMain)
    End Sub

    ''' <summary>
    ''' The start-up routines before the window opens. Returns what the settings file lacks, or ""
    ''' when it is complete.
    ''' </summary>
    Public Function StartUp() As String
        Dim sMissing As String
        StartDateTime = Now
        ComputerName = Environment.MachineName
        RALRIRENProgramPath = My.Application.Info.DirectoryPath
        Try
            IO.Directory.CreateDirectory(RALRIRENCompanyDataPath)
        Catch ex As Exception
        End Try
        fnDebug("Program start " & AppVer, 5, False, True, False, False, False, False, 3000000)
        ' The registry keys DoEnviron reads may not exist; then the start goes on without them.
        Try
            DoEnviron()
        Catch ex As Exception
            fnDebug("Do Environ Err=" & ex.Message, 5, False, True, False, False, False, False, 3000000)
        End Try
        EnvironWrites()
        DeleteOldFiles(RALRIRENCompanyDataPath, "Debug*.Log", 7)
        DeleteOldFiles(RALRIRENCompanyDataPath, "Trns*.Log", 7)
        sMissing = ReadConfig()
        fnDebug("Read Config " & If(sMissing = "", "complete", sMissing), 5, False, True, False, False, False, False, 3000000)
        Return sMissing
    End Function

    ''' <summary>
    ''' Turns a value from a RALRIREN record into text. Nothing, and a Nullable without a value,
    ''' give "". Never returns Nothing.
    ''' </summary>
    Public Function GetRALRIRENValue(ByVal pValue As Object) As String
        If pValue Is Nothing OrElse IsDBNull(pValue) Then Return ""
        Dim S1 As String = pValue.ToString
        If S1 Is Nothing Then S1 = ""
        Return S1
    End Function

    ''' <summary>
    ''' Refreshes Common.currentRALRIRENServerDateTime from the service. On a failure the previous
    ''' value stays.
    ''' </summary>
    Public Sub GetRALRIRENServerCurrentDateTime()
        Try
            currentRALRIRENServerDateTime = client.GetRALRIRENServerCurrentDateTime()
        Catch ex As Exception
            fnDebug("Get RALRIREN Server Current DateTime Err=" & ex.Message, 5, False, True, False, False, False, False, 3000000)
        End Try
    End Sub

    ''' <summary>
    ''' Restarts this program: the service client is dropped, a new instance is started and this
    ''' one ends (Common.CloseEnd(True)).
    ''' </summary>
    Public Sub RestartRALRIRENClient()
        Static sOnce As Boolean
        If sOnce Then Exit Sub
        sOnce = True
        fnDebug("Restart RALRIREN Client Entered ", 5, False, True, False, False, False, False, 3000000)
        On Error Resume Next
        If client IsNot Nothing Then client.Abort()
        Application.Restart()
        End
    End Sub

    ''' <summary>
    ''' The full name of the settings file in RALRIRENCompanyDataPath.
    ''' </summary>
    Public Function ConfigFFN() As String
        Return RALRIRENCompanyDataPath & backSlash & RALRIRENConfigFileName
    End Function

    ''' <summary>
    ''' Writes the settings in use to the settings file, one Name=Value per line. pLog also writes
    ''' them (without the passwords) to the debug log.
    ''' </summary>
    Public Sub WriteLastConfig(Optional ByVal pLog As Boolean = False)
        Dim S1 As String = ""
        Try
            S1 = CfgCompanyID & "=" & MyCompanyId & NL &
                 CfgCompanyPW & "=" & MyPW & NL &
                 CfgSoftwarePartnerID & "=" & MySPID & NL &
                 CfgSoftwarePartnerPW & "=" & MySPPW & NL &
                 CfgQBCompanyFile & "=" & QBDCompanyFile & NL
            File.WriteAllText(ConfigFFN(), S1)
            If pLog Then fnDebug("Write Last Config " & CfgCompanyID & "=" & MyCompanyId & " " & CfgSoftwarePartnerID & "=" & MySPID & " " & CfgQBCompanyFile & "=" & QBDCompanyFile, 5, False, True, False, False, False, False, 3000000)
        Catch ex As Exception
            fnDebug("Write Last Config Err=" & ex.Message & " " & ConfigFFN(), 5, False, True, False, False, False, False, 3000000)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the settings file into the credentials and QBDCompanyFile. Returns "" when all five
    ''' settings are there, otherwise a message that says what is missing.
    ''' </summary>
    Public Function ReadConfig() As String
        Dim sMissing As String = ""
        Dim sName As String
        Dim sValue As String
        Dim i As Integer
        Dim bHave(4) As Boolean
        Try
            If Not File.Exists(ConfigFFN()) Then
                Return "Settings file " & ConfigFFN() & " is missing. It needs the lines " & CfgCompanyID & "=, " & CfgCompanyPW & "=, " & CfgSoftwarePartnerID & "=, " & CfgSoftwarePartnerPW & "= and " & CfgQBCompanyFile & "="
            End If
            For Each sLine As String In File.ReadAllLines(ConfigFFN())
                i = sLine.IndexOf("=")
                If i < 1 Then Continue For
                sName = sLine.Substring(0, i).Trim
                sValue = sLine.Substring(i + 1).Trim
                If sValue = "" Then Continue For
                Select Case sName.ToLower
                    Case CfgCompanyID.ToLower
                        If IsNumeric(sValue) Then MyCompanyId = CInt(sValue) : bHave(0) = True
                    Case CfgCompanyPW.ToLower
                        MyPW = sValue : bHave(1) = True
                    Case CfgSoftwarePartnerID.ToLower
                        If IsNumeric(sValue) Then MySPID = CInt(sValue) : bHave(2) = True
                    Case CfgSoftwarePartnerPW.ToLower
                        MySPPW = sValue : bHave(3) = True
                    Case CfgQBCompanyFile.ToLower
                        QBDCompanyFile = sValue : bHave(4) = True
                End Select
            Next
        Catch ex As Exception
            Return "Settings file " & ConfigFFN() & " could not be read: " & ex.Message
        End Try
        If Not bHave(0) Then sMissing &= ", " & CfgCompanyID
        If Not bHave(1) Then sMissing &= ", " & CfgCompanyPW
        If Not bHave(2) Then sMissing &= ", " & CfgSoftwarePartnerID
        If Not bHave(3) Then sMissing &= ", " & CfgSoftwarePartnerPW
        If Not bHave(4) Then sMissing &= ", " & CfgQBCompanyFile
        If sMissing <> "" Then sMissing = "Settings file " & ConfigFFN() & " is missing" & sMissing.Substring(1)
        Return sMissing
    End Function

    ''' <summary>
    ''' Waits pSeconds seconds while the window keeps answering.
    ''' </summary>
    Public Sub GoToSleep(ByVal pSeconds As Integer)
        Dim dtUntil As Date = Now.AddSeconds(pSeconds)
        Do While Now < dtUntil
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>
    ''' Reads the company's settings from RALRIREN into the schedule, the switches and the sync type.
    ''' </summary>
    Public Function GetCompanySettingsFromRALRIREN(Optional ByRef pOutReason As String = "") As Boolean
        Dim myInfo As RALRIREN.RALRIRENCompanyInfo
        pOutReason = ""
        Try
            If client Is Nothing OrElse client.State = CommunicationState.Faulted OrElse client.State = CommunicationState.Closed Then
                client = Utilities.CreateCISMQBClient()
            End If
            myInfo = client.GetCompanySettingsForQBClient(MyCompanyId, MyPW, MySPID, MySPPW, True)
            If myInfo Is Nothing Then
                pOutReason = "RALRIREN returned no settings for company " & MyCompanyId
                Return False
            End If
            With myInfo
                If .RecordsPerBlock.HasValue Then tbRecordsPerBlock_text = .RecordsPerBlock.Value.ToString
                If .YearsTransactionHistory.HasValue Then FromTxnDateTime = Today.AddYears(-.YearsTransactionHistory.Value)
                If .PartialSyncIntervalMinutes.HasValue Then intPartialSyncIntervalMinutes = .PartialSyncIntervalMinutes.Value
                If .PartialSyncIntervalMinutesForUpload.HasValue Then intPartialSyncIntervalMinutesForUploads = .PartialSyncIntervalMinutesForUpload.Value
                If .PartialSyncIntervalMinutesForDownload.HasValue Then intPartialSyncIntervalMinutesForDownloads = .PartialSyncIntervalMinutesForDownload.Value
                If .RegularSyncDays IsNot Nothing Then strRegularSyncDays = .RegularSyncDays
                If .RegularSyncStartMinute.HasValue Then intRegularSyncStartMinute = .RegularSyncStartMinute.Value
                If .BeginSyncHourInLocalTime.HasValue Then intBeginSyncHourInLocalTime = .BeginSyncHourInLocalTime.Value
                If .EndSyncHourInLocalTime.HasValue Then intEndSyncHourInLocalTime = .EndSyncHourInLocalTime.Value
                If .UploadTheseEntities IsNot Nothing Then SetSwitches(DoUploadAR, .UploadTheseEntities)
                If .DownloadTheseEntities IsNot Nothing Then SetSwitches(DoDownloadAR, .DownloadTheseEntities)
                gblSyncType = If(.DoFullSyncNextTime.HasValue AndAlso .DoFullSyncNextTime.Value, "F", "P")
                If .LogVerbosity.HasValue Then intLogVerbosity = .LogVerbosity.Value
            End With
            fnDebug("Get Company Settings From RALRIREN: SyncType=" & gblSyncType & " Upload=" & myInfo.UploadTheseEntities & " Download=" & myInfo.DownloadTheseEntities & " RecordsPerBlock=" & tbRecordsPerBlock_text & " FromTxnDateTime=" & FromTxnDateTime, 5, False, True, False, False, False, False, 3000000)
        Catch ex As Exception
            pOutReason = "Could not read the company settings from RALRIREN: " & ex.Message
            fnDebug(pOutReason, 5, False, True, False, False, False, False, 3000000)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Switches on exactly the switch numbers listed in pList, e.g. "0,1,3,17,18".
    ''' </summary>
    Private Sub SetSwitches(ByRef pAR() As Boolean, ByVal pList As String)
        Dim i As Integer
        For i = 0 To UBound(pAR)
            pAR(i) = False
        Next
        For Each S1 As String In pList.Split(","c)
            If IsNumeric(S1.Trim) Then
                i = CInt(S1.Trim)
                If i >= 0 AndAlso i <= UBound(pAR) Then pAR(i) = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' One sync cycle: reads the company's settings from RALRIREN, opens QuickBooks, uploads,
    ''' downloads and closes QuickBooks. Returns False when it could not run or was canceled.
    ''' </summary>
    Public Function DoSyncCycle(Optional ByVal pReason As String = "") As Boolean
        Dim sReason As String = ""
        Dim bRet As Boolean = False
        Dim i As Integer
        Dim SaveContext As Threading.SynchronizationContext = Threading.SynchronizationContext.Current
        If booSyncingCurrentlyInProgress Then Return False
        booSyncingCurrentlyInProgress = True
        ' A service call made on the window's thread under Mono waits for its reply to be posted
        ' to the window's synchronization context, which never runs while the call waits. The
        ' cycle runs without that context.
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        Try
            bStop = False
            RetB = 0
            fnDebug("Do Sync Cycle Entered " & pReason, 5, False, True, False, False, False, False, 3000000)
            formMain.lblMsg.Text = "Reading the sync settings from RALRIREN "
            formMain.lblMsg.Refresh()
            If Not GetCompanySettingsFromRALRIREN(sReason) Then
                formMain.lblStatusMessage.Text = sReason
                Return False
            End If
            If booFullUploadSyncOfSpecificEntity Then PickSpecificEntity()
            ' A from-date never set starts at the beginning of the transaction history.
            For i = 0 To UBound(FromModDateTimeQBDtAR)
                If FromModDateTimeQBDtAR(i) = Date.MinValue Then FromModDateTimeQBDtAR(i) = FromTxnDateTime
            Next

            QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")
            If Not QBOpened Then
                formMain.lblStatusMessage.Text = "Could not open the QuickBooks company file " & QBDCompanyFile
            End If
            bRet = DoUploadCycle(sReason)
            If sReason <> "" Then fnDebug("Do Sync Cycle upload: " & sReason, 5, False, True, False, False, False, False, 3000000)
            If Not booFullUploadSyncOfSpecificEntity Then
                bRet = DoDownloadCycle(sReason) And bRet
                If sReason <> "" Then fnDebug("Do Sync Cycle download: " & sReason, 5, False, True, False, False, False, False, 3000000)
            End If
            QBClose()
        Catch ex As Exception
            sReason = "Do Sync Cycle Err=" & ex.Message
            fnDebug(sReason, 5, False, True, False, False, False, False, 3000000)
            formMain.lblStatusMessage.Text = sReason
            bRet = False
        Finally
            Threading.SynchronizationContext.SetSynchronizationContext(SaveContext)
            booSyncingCurrentlyInProgress = False
            booUserForcingSync = False
            fnDebug("Do Sync Cycle Exit " & bRet & " " & pReason, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' A full upload of one entity: only the switches of the booFullSync entity that is set stay
    ''' on.
    ''' </summary>
    Private Sub PickSpecificEntity()
        Dim SaveAR() As Boolean = CType(DoUploadAR.Clone, Boolean())
        Dim i As Integer
        For i = 0 To UBound(DoUploadAR)
            DoUploadAR(i) = False
        Next
        gblSyncType = "F"
        If booFullSyncCustomers Then
            DoUploadAR(17) = True : DoUploadAR(0) = True
            DoUploadAR(11) = SaveAR(11) : DoUploadAR(12) = SaveAR(12) : DoUploadAR(15) = SaveAR(15)
        End If
        If booFullSyncItems Then DoUploadAR(17) = True : DoUploadAR(1) = True
        If booFullSyncInventorySites Then DoUploadAR(17) = True : DoUploadAR(3) = True
        If booFullSyncItemSites Then DoUploadAR(17) = True : DoUploadAR(4) = True
        If booFullSyncPriceLevels Then DoUploadAR(17) = True : DoUploadAR(9) = True
        If booFullSyncSalesTransactions Then
            DoUploadAR(18) = True
            DoUploadAR(19) = True : DoUploadAR(20) = True : DoUploadAR(21) = True : DoUploadAR(27) = True
            DoUploadAR(29) = SaveAR(29)
        End If
        If booFullSyncSalesOrders Then DoUploadAR(18) = True : DoUploadAR(23) = True
        If booFullSyncPurchaseOrders Then DoUploadAR(18) = True : DoUploadAR(24) = True
    End Sub

    ''' <summary>
    ''' Runs a full upload of one entity alone. pEntity is Customers, Items, InventorySites,
    ''' ItemSites, PriceLevels, SalesTransactions, SalesOrders or PurchaseOrders.
    ''' </summary>
    Public Function DoFullUploadOfEntity(ByVal pEntity As String) As Boolean
        Dim bRet As Boolean
        If booSyncingCurrentlyInProgress Then Return False
        booFullSyncCustomers = (pEntity = "Customers")
        booFullSyncItems = (pEntity = "Items")
        booFullSyncInventorySites = (pEntity = "InventorySites")
        booFullSyncItemSites = (pEntity = "ItemSites")
        booFullSyncPriceLevels = (pEntity = "PriceLevels")
        booFullSyncSalesTransactions = (pEntity = "SalesTransactions")
        booFullSyncSalesOrders = (pEntity = "SalesOrders")
        booFullSyncPurchaseOrders = (pEntity = "PurchaseOrders")
        booFullUploadSyncOfSpecificEntity = True
        Try
            bRet = DoSyncCycle("Full upload of " & pEntity)
        Finally
            booFullUploadSyncOfSpecificEntity = False
            booFullSyncCustomers = False
            booFullSyncItems = False
            booFullSyncInventorySites = False
            booFullSyncItemSites = False
            booFullSyncPriceLevels = False
            booFullSyncSalesTransactions = False
            booFullSyncSalesOrders = False
            booFullSyncPurchaseOrders = False
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' True when the regular schedule allows a cycle now: a start minute other than 99, today in
    ''' strRegularSyncDays (1 = Monday) and the hour within the begin and end hours.
    ''' </summary>
    Public Function IsRegularSyncTime() As Boolean
        If intRegularSyncStartMinute = 99 Then Return False
        If Not strRegularSyncDays.Contains(CStr(Weekday(Now, FirstDayOfWeek.Monday))) Then Return False
        If Now.Hour < intBeginSyncHourInLocalTime OrElse Now.Hour >= intEndSyncHourInLocalTime Then Return False
        Return Now >= dtNextSyncTime
    End Function

    ''' <summary>
    ''' Sets dtNextSyncTime: the first time at the start minute of an hour, then every
    ''' partial-sync interval.
    ''' </summary>
    Public Sub SetNextSyncTime()
        Dim iInterval As Integer = Math.Min(intPartialSyncIntervalMinutesForUploads, intPartialSyncIntervalMinutesForDownloads)
        If iInterval < 1 Then iInterval = 1
        If intRegularSyncStartMinute = 99 Then Exit Sub
        If dtNextSyncTime = Date.MinValue Then
            dtNextSyncTime = Today.AddHours(Now.Hour).AddMinutes(intRegularSyncStartMinute)
        End If
        Do While dtNextSyncTime <= Now
            dtNextSyncTime = dtNextSyncTime.AddMinutes(iInterval)
        Loop
    End Sub

End Module
End Namespace
