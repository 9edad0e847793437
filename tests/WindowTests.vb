Imports ZaltaNex.Melvotor_ITSyncer
Imports System.Windows.Forms

''' <summary>
''' The main window's jobs: the scheduled cycle, Sync now, a full sync, the full upload of one
''' entity, the settings file and credentials, the logs; then the schedule's rules.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub TimerRunsTheCycleAgainWhenTheScheduleSaysSo()
        ' Upload interval 0 keeps the last start from ever skipping the upload, and an end hour of
        ' 24 keeps every hour of the day inside the sync window, so only the timer and
        ' dtNextSyncTime decide when the cycle runs.
        Using w As New SyncWorld("17,6")
            w.Data.Settings.PartialSyncIntervalMinutesForUpload = 0
            w.Data.Settings.EndSyncHourInLocalTime = 24
            Dim until As Date = Now.AddSeconds(30)
            w.Cycle(Function()
                        ' A 50 ms interval makes the first tick come almost at once, instead of
                        ' waiting for a real scheduled slot.
                        formMain.tmrSync.Interval = 50
                        formMain.tmrSync.Enabled = True
                        ' The loop ends at the second status row for the payment-terms upload, or
                        ' after 30 seconds so a broken schedule fails the assert below instead of
                        ' hanging the run.
                        Do While w.StatusRows("UpdatePaymentTermsFromQB2RALRIREN").Count < 2 AndAlso Now < until
                            ' Time passes to the next slot the schedule set.
                            If formMain.tmrSync.Interval > 50 AndAlso Not booSyncingCurrentlyInProgress Then
                                ' The schedule must have put the next slot in the future; moving
                                ' it one second into the past then makes it due at the next 50 ms
                                ' tick.
                                Assert.True(dtNextSyncTime > Now)
                                dtNextSyncTime = Now.AddSeconds(-1)
                                formMain.tmrSync.Interval = 50
                            End If
                            ' The WinForms timer raises Tick only through the message loop, so
                            ' messages must be pumped here for the cycle to run on this thread.
                            Application.DoEvents()
                            Threading.Thread.Sleep(20)
                        Loop
                        ' Disabling the timer before returning stops a third run, which would
                        ' break the exact count below.
                        formMain.tmrSync.Enabled = False
                        Return True
                    End Function)
            Assert.Equal(2, w.StatusRows("UpdatePaymentTermsFromQB2RALRIREN").Count)
        End Using
    End Sub

    ''' <summary>
    ''' A regular cycle skips an upload whose last start is within its interval; Sync now runs it,
    ''' for what changed since that start.
    ''' </summary>
    <Fact>
    Public Sub SyncNowSkipsTheUploadInterval()
        Using w As New SyncWorld("17,6")
            ' The seeded partial upload started five minutes ago and closed a minute later, so a
            ' regular cycle sees a start inside the interval.
            w.Data.SyncStatusRows.Add(New RalrirenServer.SyncStatusRow With {.SyncID = 99, .CompanyID = 1, .TableName = "UpdatePaymentTermsFromQB2RALRIREN", .SyncType = "P", .SyncStatus = "", .StartedDT = Date.UtcNow.AddMinutes(-5), .ClosedDT = Date.UtcNow.AddMinutes(-4)})
            Dim changed As XElement = w.Company.Root.Elements("StandardTermsRet").First
            ' Only this record gets a modification time after the seeded start; the assert at the
            ' end shows that it alone is sent.
            changed.Element("TimeModified").Value = Now.AddMinutes(-2).ToString("yyyy-MM-ddTHH:mm:ss")
            w.Cycle()
            ' The only row is the seeded one, so the regular cycle opened no new upload.
            Assert.Single(w.StatusRows("UpdatePaymentTermsFromQB2RALRIREN"))
            w.Cycle(Function()
                        formMain.cmdSyncNow.PerformClick()
                        Return True
                    End Function)
            Assert.Equal(2, w.StatusRows("UpdatePaymentTermsFromQB2RALRIREN").Count)
            UploadTests.AssertClosed(w, "UpdatePaymentTermsFromQB2RALRIREN")
            ' Exactly one ListID arrives, the changed record's: Sync now ignores the interval but
            ' still sends only what changed since the last start.
            Assert.Equal({changed.Element("ListID").Value}, SyncWorld.Sorted(w.Received("PaymentTermFromQB"), "ID"))
        End Using
    End Sub

    ''' <summary>
    ''' DoFullSyncNextTime makes a full sync: everything is uploaded whatever the last start, and
    ''' the deleted-records upload, which only a partial sync does, is left out.
    ''' </summary>
    <Fact>
    Public Sub FullSyncUploadsEverythingAndSkipsDeletedRecords()
        Using w As New SyncWorld("17,0,16")
            w.Data.Settings.DoFullSyncNextTime = True
            ' A successful partial upload five minutes ago would restrict a partial sync to newer
            ' changes; the full sync must ignore it.
            w.Data.SyncStatusRows.Add(New RalrirenServer.SyncStatusRow With {.SyncID = 99, .CompanyID = 1, .TableName = "UpdateCustomersFromQB2RALRIREN", .SyncType = "P", .SyncStatus = "Success", .StartedDT = Date.UtcNow.AddMinutes(-5), .ClosedDT = Date.UtcNow.AddMinutes(-4)})
            Assert.True(w.Cycle())
            ' The received IDs equal every customer ListID in the company data, so nothing was
            ' filtered by the last start.
            Assert.Equal(w.CompanyValues("ListID", "CustomerRet"), SyncWorld.Sorted(w.Received("CustomerFromQB"), "ID"))
            Assert.Equal("F", SyncWorld.Value(w.StatusRows("UpdateCustomersFromQB2RALRIREN").Last, "SyncType"))
            Assert.Empty(w.StatusRows("UpdateDeletedRecordsFromQB2RALRIREN"))
        End Using
    End Sub

    ''' <summary>
    ''' Each full-upload button uploads its entity alone, and its caption shows how many records
    ''' went.
    ''' </summary>
    <Fact>
    Public Sub EachFullUploadButtonUploadsItsEntityAloneWithTheCount()
        ' Button, what its upload sends, and the status tables it may open.
        Dim buttons()() As String = {
            New String() {"Customers", "CustomerFromQB", "UpdateCustomersFromQB2RALRIREN"},
            New String() {"Items", "ItemFromQB", "UpdateItemsFromQB2RALRIREN"},
            New String() {"InventorySites", "InventorySiteFromQB", "UpdateInventorySitesFromQB2RALRIREN"},
            New String() {"ItemSites", "ItemSiteFromQB", "UpdateItemSitesFromQB2RALRIREN"},
            New String() {"PriceLevels", "PriceLevelFromQB", "UpdatePriceLevelsFromQB2RALRIREN"},
            New String() {"SalesTransactions", "SalesTransactionHeaderFromQB", "UpdateSalesTransactionsFromQB2RALRIREN", "UpdateSalesLinkedTransFromQB2RALRIREN"},
            New String() {"SalesOrders", "SalesOrderHeaderFromQB", "UpdateSalesOrdersFromQB2RALRIREN"},
            New String() {"PurchaseOrders", "PurchaseOrderHeaderFromQB", "UpdatePurchaseOrdersFromQB2RALRIREN"}}
        Using w As New SyncWorld("0,1,3,4,5,6,7,9,10,13,14,16,17,18,19,20,21,23,24,27,29", "0,17,18,19,23,25")
            For Each b As String() In buttons
                Dim button As Button = CType(formMain.Controls.Find("cmdDoSyncFULL" & b(0), True).Single, Button)
                ' Status rows pile up across the buttons, so each button is judged only by the
                ' rows added after this count.
                Dim rowsBefore As Integer = w.Rows("SyncStatus.xml", "SyncStatusRow").Count
                Assert.True(w.Cycle(Function()
                                        button.PerformClick()
                                        Return True
                                    End Function))
                Dim newRows As List(Of XElement) = w.Rows("SyncStatus.xml", "SyncStatusRow").Skip(rowsBefore).ToList
                Assert.NotEmpty(newRows)
                Assert.All(newRows, Sub(r) Assert.Equal("F", SyncWorld.Value(r, "SyncType")))
                ' The allowed table names start at the third element, so a button may open only
                ' its own status tables, as in the two for sales transactions.
                Assert.All(newRows, Sub(r) Assert.Contains(SyncWorld.Value(r, "TableName"), b.Skip(2)))
                ' Of the sales transactions, only the estimates upload writes the caption, with its own count.
                Assert.EndsWith("(" & w.Received(b(1)).Where(Function(r) b(0) <> "SalesTransactions" OrElse SyncWorld.Value(r, "TxnType") = "Estimate").Count & ")", button.Text)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MissingSettingsFileIsReportedAndTheWindowGoesOn()
        Using w As New SyncWorld("17,6")
            ' Deleting the file before StartUp makes the start run without settings.
            File.Delete(Path.Combine(w.Folder, "RALRIRENConfig.txt"))
            Dim sMissing As String = Nothing
            ' StartUp and the click touch the form, so both run on the UI thread.
            SyncWorld.OnUI(Sub()
                               sMissing = StartUp()
                               formMain.cmdSyncNow.PerformClick()
                           End Sub)
            Assert.Contains("RALRIRENConfig.txt is missing", sMissing)
            ' The window shows the same message StartUp returned.
            Assert.Equal(sMissing, formMain.lblStatusMessage.Text)
            Assert.True(formMain.Visible)
            ' No status row means the Sync now click did nothing without settings.
            Assert.Empty(w.Rows("SyncStatus.xml", "SyncStatusRow"))
        End Using
    End Sub

    <Fact>
    Public Sub WrongCredentialsAreReportedAndNothingSyncs()
        Using w As New SyncWorld("17,6")
            ' A wrong company password makes reading the company settings fail.
            w.Data.CompanyPW = "another-password"
            ' Cycle returns False when the sync could not run.
            Assert.False(w.Cycle())
            Assert.StartsWith("Could not read the company settings from RALRIREN", formMain.lblStatusMessage.Text)
            Assert.Empty(w.Rows("SyncStatus.xml", "SyncStatusRow"))
        End Using
    End Sub

    ''' <summary>
    ''' The start removes logs older than a week and writes the environment to the debug log; a
    ''' cycle writes to the debug and Trns logs in RALRIRENCompanyDataPath.
    ''' </summary>
    <Fact>
    Public Sub LogsLieInTheDataFolderAndOldOnesAreRemoved()
        Using w As New SyncWorld("", "17")
            Dim oldLogs() As String = {Path.Combine(w.Folder, "Debug_20200101_000000_0.Log"), Path.Combine(w.Folder, "Trns_20200101_000000.Log")}
            ' This log keeps its fresh write time, so it must survive the pruning.
            Dim recentLog As String = Path.Combine(w.Folder, "Debug_20261201_000000_0.Log")
            For Each f As String In oldLogs.Concat({recentLog})
                File.WriteAllText(f, "")
            Next
            For Each f As String In oldLogs
                ' Only the last write time is pushed back 30 days, so pruning is judged by file
                ' age and not by the name.
                File.SetLastWriteTime(f, Now.AddDays(-30))
            Next
            SyncWorld.OnUI(Sub()
                               StartUp()
                               CloseErrLog()
                           End Sub)
            w.Cycle()
            Assert.All(oldLogs, Sub(f) Assert.False(File.Exists(f)))
            Assert.True(File.Exists(recentLog))
            ' The text of every debug log is joined, so each assert holds whichever file carries
            ' its line.
            Dim debugText As String = String.Concat(Directory.GetFiles(w.Folder, "Debug*.Log").Select(Function(f) File.ReadAllText(f)))
            Assert.Contains("Environ: ComputerName=", debugText)
            Assert.Contains("Do Sync Cycle Entered", debugText)
            ' One Trns log remains: the old one was removed and the cycle wrote its own.
            Assert.Single(Directory.GetFiles(w.Folder, "Trns_*.Log"))
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleRules()
        ' These are shared fields, so the test sets each value IsRegularSyncTime reads; 99 is no
        ' clock minute, so with days and hours wide open the answer is still False.
        intRegularSyncStartMinute = 99
        strRegularSyncDays = "1234567"
        intBeginSyncHourInLocalTime = 0
        intEndSyncHourInLocalTime = 24
        dtNextSyncTime = Now.AddMinutes(-1)
        Assert.False(IsRegularSyncTime())
        intRegularSyncStartMinute = 0
        Assert.True(IsRegularSyncTime())
        ' With Monday as day 1, Weekday gives 1 to 7, so removing today's digit shuts today out.
        strRegularSyncDays = "1234567".Replace(CStr(Weekday(Now, FirstDayOfWeek.Monday)), "")
        Assert.False(IsRegularSyncTime())
        strRegularSyncDays = "1234567"
        intBeginSyncHourInLocalTime = Now.Hour
        ' A window that begins and ends in the same hour contains no time.
        intEndSyncHourInLocalTime = Now.Hour
        Assert.False(IsRegularSyncTime())
        intEndSyncHourInLocalTime = 24
        ' The next slot is a minute ahead, so it is not yet due.
        dtNextSyncTime = Now.AddMinutes(1)
        Assert.False(IsRegularSyncTime())

        ' The first slot is the start minute of this hour, then every (shortest) interval.
        intRegularSyncStartMinute = 5
        intPartialSyncIntervalMinutesForUploads = 15
        ' The shorter of the two intervals, 15, sets the step.
        intPartialSyncIntervalMinutesForDownloads = 20
        ' MinValue puts the old slot in the past, so SetNextSyncTime works from now.
        dtNextSyncTime = Date.MinValue
        SetNextSyncTime()
        Assert.InRange(dtNextSyncTime, Now, Now.AddMinutes(15))
        ' Slots fall at :05, :20, :35 and :50; at 10:27, for example, the next is 10:35, which is
        ' 5 mod 15 and within 15 minutes.
        Assert.Equal(5, dtNextSyncTime.Minute Mod 15)
        Assert.Equal(0, dtNextSyncTime.Second)
    End Sub

End Class
