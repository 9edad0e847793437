Imports ZaltaNex.Melvotor_ITSyncer

''' <summary>
''' Each download job (RALRIREN to QuickBooks), run through the program's own cycle with only its
''' switches on, from the RALRIREN stand-in's sample changes; then the rules the downloads rest on.
''' </summary>
Public Class DownloadTests

    ''' <summary>
    ''' The records of one kind in the company file as QuickBooks saved it.
    ''' </summary>
    Private Shared Function Saved(ByVal w As SyncWorld, ByVal pKind As String) As List(Of XElement)
        Return XDocument.Load(w.CompanyFile).Root.Elements(pKind).ToList
    End Function

    ''' <summary>
    ''' The saved records of the kinds whose RefNumber (or Name) starts with pPrefix.
    ''' </summary>
    Private Shared Function Added(ByVal w As SyncWorld, ByVal pMember As String, ByVal pPrefix As String, ParamArray pKinds() As String) As List(Of XElement)
        Return pKinds.SelectMany(Function(k) Saved(w, k)).Where(Function(r) r.Element(pMember) IsNot Nothing AndAlso r.Element(pMember).Value.StartsWith(pPrefix)).ToList
    End Function

    ''' <summary>
    ''' Every result the stand-in recorded for the stream is "Success", with the new QuickBooks IDs
    ''' of exactly the added records.
    ''' </summary>
    Private Shared Sub AssertReported(ByVal w As SyncWorld, ByVal pStream As String, ByVal pAdded As List(Of XElement), ByVal pIDMember As String)
        Dim results As List(Of XElement) = w.Received("UpdateStatusFor" & pStream & "ChangesFromRALRIREN2QB")
        Assert.All(results, Sub(r) Assert.Equal("Success", SyncWorld.Value(r, "StatusFromQB")))
        Assert.Equal(pAdded.Select(Function(a) a.Element(pIDMember).Value).OrderBy(Function(s) s), SyncWorld.Sorted(results, "QBID"))
    End Sub

    ''' <summary>
    ''' The custom field values the saved records carry under that name, sorted.
    ''' </summary>
    Private Shared Function CustomFields(ByVal pRecords As List(Of XElement), ByVal pName As String) As List(Of String)
        Return pRecords.Elements("DataExtRet").Where(Function(d) d.Element("DataExtName").Value = pName).Select(Function(d) d.Element("DataExtValue").Value).OrderBy(Function(s) s).ToList
    End Function

    <Fact>
    Public Sub DownloadsNewCustomers()
        Using w As New SyncWorld("", "0,17")
            Assert.True(w.Cycle())
            Dim customers As List(Of XElement) = Added(w, "Name", "Download Customer", "CustomerRet")
            Assert.Equal(2, customers.Count)
            AssertReported(w, "Customer", customers, "ListID")
            UploadTests.AssertClosed(w, "GetCustomerChangesFromRALRIREN2QB", "")
        End Using
    End Sub

    <Fact>
    Public Sub DownloadsSalesTransactionsOfEachKindWithCustomFields()
        Using w As New SyncWorld("", "18,19,20,21,27")
            Assert.True(w.Cycle())
            For Each sKind As String In {"InvoiceRet", "SalesReceiptRet", "EstimateRet", "CreditMemoRet"}
                Assert.Equal(2, Added(w, "RefNumber", "DL-ST-", sKind).Count)
            Next
            Dim txns As List(Of XElement) = Added(w, "RefNumber", "DL-ST-", "InvoiceRet", "SalesReceiptRet", "EstimateRet", "CreditMemoRet")
            Assert.Equal(Enumerable.Range(1, 8).Select(Function(i) "WEB-" & i).OrderBy(Function(s) s), CustomFields(txns, "Web Order"))
            AssertReported(w, "SalesTransaction", txns, "TxnID")
            UploadTests.AssertClosed(w, "GetSalesTransactionChangesFromRALRIREN2QB", "")
        End Using
    End Sub

    <Fact>
    Public Sub DownloadsSalesOrdersWithCustomFields()
        Using w As New SyncWorld("", "18,23")
            w.Data.SalesOrderChanges(0).TermsRefListID = "8000000A-0000000001"
            Assert.True(w.Cycle())
            Dim orders As List(Of XElement) = Added(w, "RefNumber", "DL-SO-", "SalesOrderRet")
            Assert.Equal({"WEB-SO-1", "WEB-SO-2"}, CustomFields(orders, "Web Order"))
            Assert.Equal({"Net 30"}, orders.Elements("TermsRef").Elements("FullName").Select(Function(e) e.Value))
            AssertReported(w, "SalesOrder", orders, "TxnID")
            UploadTests.AssertClosed(w, "GetSalesOrderChangesFromRALRIREN2QB", "")
        End Using
    End Sub

    <Fact>
    Public Sub DownloadsPaymentsAppliedToTheirInvoices()
        Using w As New SyncWorld("", "18,25")
            Dim balanceBefore As Decimal = CDec(w.Company.Root.Elements("InvoiceRet").First(Function(i) i.Element("TxnID").Value = "10-0000000001").Element("BalanceRemaining").Value)
            Assert.True(w.Cycle())
            Dim payments As List(Of XElement) = Added(w, "RefNumber", "DL-PAY-", "ReceivePaymentRet")
            Assert.Equal(2, payments.Count)
            AssertReported(w, "Payment", payments, "TxnID")
            Dim balanceAfter As Decimal = CDec(Saved(w, "InvoiceRet").First(Function(i) i.Element("TxnID").Value = "10-0000000001").Element("BalanceRemaining").Value)
            Assert.Equal(balanceBefore - 25D, balanceAfter)
            UploadTests.AssertClosed(w, "GetPaymentChangesFromRALRIREN2QB", "")
        End Using
    End Sub

    ''' <summary>
    ''' The customer notes and contacts streams only check their throttle: no status row, nothing
    ''' written to QuickBooks.
    ''' </summary>
    <Fact>
    Public Sub CustomerNotesAndContactsStreamsOnlyCheckTheirThrottle()
        Using w As New SyncWorld("", "17,11,12")
            Assert.True(w.Cycle())
            Dim asked As List(Of String) = w.Rows("CallLog.xml", "CallLogEntry").Where(Function(c) SyncWorld.Value(c, "Operation") = "GetLastSuccessfulSyncStartDateTime").Select(Function(c) SyncWorld.Value(c, "Result")).ToList
            Assert.Contains(asked, Function(s) s.StartsWith("getcustomernotechangesfromcism2qb"))
            Assert.Contains(asked, Function(s) s.StartsWith("getcustomercontactchangesfromcism2qb"))
            Assert.Empty(w.Rows("SyncStatus.xml", "SyncStatusRow"))
            Assert.Equal(w.Company.Root.Elements("CustomerRet").Count, Saved(w, "CustomerRet").Count)
        End Using
    End Sub

    ''' <summary>
    ''' A change QuickBooks refuses is reported back as an error, the row is closed "Error", and
    ''' no further block is fetched.
    ''' </summary>
    <Fact>
    Public Sub RefusedChangeIsReportedAndStopsItsBlock()
        Using w As New SyncWorld("", "18,19")
            w.Data.Settings.RecordsPerBlock = 1
            w.Data.SalesTransactionChanges(0).CustomerListID = "80000999-0000000001"
            Assert.False(w.Cycle())
            Dim result As XElement = w.Received("UpdateStatusForSalesTransactionChangesFromRALRIREN2QB").Single
            Assert.Equal("Error", SyncWorld.Value(result, "StatusFromQB"))
            Assert.Contains("3140", SyncWorld.Value(result, "MessageFromQB"))
            UploadTests.AssertClosed(w, "GetSalesTransactionChangesFromRALRIREN2QB", "Error")
            Assert.Empty(Added(w, "RefNumber", "DL-ST-", "InvoiceRet"))
            Assert.Null(w.Data.SalesTransactionChanges(1).DTSent2RALRIRENFromSP)
        End Using
    End Sub

    ''' <summary>
    ''' The client always asks for page 0: a change is handed out once, so a second cycle adds
    ''' nothing again.
    ''' </summary>
    <Fact>
    Public Sub ABlockIsHandedOutOnce()
        Using w As New SyncWorld("", "0,17")
            w.Data.Settings.DoFullSyncNextTime = True
            Assert.True(w.Cycle())
            Assert.True(w.Cycle())
            Assert.Equal(2, Added(w, "Name", "Download Customer", "CustomerRet").Count)
            Assert.Equal(2, w.Received("UpdateStatusForCustomerChangesFromRALRIREN2QB").Count)
        End Using
    End Sub

    ''' <summary>
    ''' A partial sync skips a stream whose last successful start is within its interval; a full
    ''' sync does not.
    ''' </summary>
    <Fact>
    Public Sub ThrottleByLastSuccessfulStart()
        Using w As New SyncWorld("", "0,17")
            w.Data.SyncStatusRows.Add(New RalrirenServer.SyncStatusRow With {.SyncID = 99, .CompanyID = 1, .TableName = "GetCustomerChangesFromRALRIREN2QB", .SyncType = "C", .SyncStatus = "", .StartedDT = Date.UtcNow.AddMinutes(-5), .ClosedDT = Date.UtcNow.AddMinutes(-4)})
            Assert.True(w.Cycle())
            Assert.Empty(Added(w, "Name", "Download Customer", "CustomerRet"))
            Assert.Single(w.StatusRows("GetCustomerChangesFromRALRIREN2QB"))
            w.Data.Settings.DoFullSyncNextTime = True
            Assert.True(w.Cycle())
            Assert.Equal(2, Added(w, "Name", "Download Customer", "CustomerRet").Count)
        End Using
    End Sub

    ''' <summary>
    ''' Presses the window's Stop button while the first customer's result is reported.
    ''' </summary>
    Private Class StopAfterFirstCustomerService
        Inherits RalrirenServer.RalrirenService

        Public Sub New(ByVal w As SyncWorld)
            MyBase.New(w.Data, w.OutFolder)
        End Sub

        Public Overrides Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As List(Of ZaltaNex.RALRIREN.CustomerInfoUpdateStatusFromQB)) As String
            formMain.BeginInvoke(New Action(Sub() formMain.cmdStop.PerformClick()))
            Return MyBase.UpdateStatusForCustomerChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
    End Class

    ''' <summary>
    ''' Stop during a download: the record in hand is finished, the row is closed "User canceled
    ''' sync" and the rest of the block is left.
    ''' </summary>
    <Fact>
    Public Sub StopDuringADownloadClosesItsRow()
        Using w As New SyncWorld("", "0,17")
            w.Service = New StopAfterFirstCustomerService(w)
            Assert.False(w.Cycle())
            UploadTests.AssertClosed(w, "GetCustomerChangesFromRALRIREN2QB", "User canceled sync")
            Assert.Single(Added(w, "Name", "Download Customer", "CustomerRet"))
            Assert.Equal("User canceled syncing", formMain.lblMsg.Text)
        End Using
    End Sub

    ''' <summary>
    ''' When QuickBooks can't be opened the stream closes its row "QB not open", the change stays
    ''' with RALRIREN's answer, and the window says so.
    ''' </summary>
    <Fact>
    Public Sub QuickBooksNotOpen()
        Using w As New SyncWorld("", "0,17")
            File.WriteAllLines(Path.Combine(w.Folder, "RALRIRENConfig.txt"), {"CompanyID=1", "CompanyPW=sample-company-pw", "SoftwarePartnerID=1", "SoftwarePartnerPW=sample-partner-pw", "QBCompanyFile=" & Path.Combine(w.Folder, "missing.xml")})
            w.Cycle()
            UploadTests.AssertClosed(w, "GetCustomerChangesFromRALRIREN2QB", "QB not open")
            Assert.Contains("QB not able to be opened", formMain.lblStatusMessage.Text)
            Assert.Empty(w.Received("UpdateStatusForCustomerChangesFromRALRIREN2QB"))
        End Using
    End Sub

End Class
