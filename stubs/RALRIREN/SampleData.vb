' Replaces the RALRIREN service: writes the sample data file (company 1 and two pending changes of each download kind).
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports System.Xml
Imports ZaltaNex.RALRIREN

''' <summary>
''' The sample refers to QuickBooks records the test company is expected to hold:
''' customers "Sample Customer 1"/"Sample Customer 2" (ListIDs 80000001-0000000001 and
''' 80000002-0000000001), items "Sample Item 1"/"Sample Item 2" (80000003-0000000001 and
''' 80000004-0000000001) and invoices 10-0000000001 / 11-0000000001 for the payments.
''' </summary>
Module SampleData

    Private Const Customer1 As String = "80000001-0000000001"
    Private Const Customer2 As String = "80000002-0000000001"
    Private Const Item1 As String = "80000003-0000000001"
    Private Const Item2 As String = "80000004-0000000001"

    Public Sub Write(ByVal pFile As String)
        Dim settings As New XmlWriterSettings With {.Indent = True}
        Using w As XmlWriter = XmlWriter.Create(pFile, settings)
            w.WriteComment(" Replaces the RALRIREN service: the sample data file of the stand-in in stubs/RALRIREN, written by its write-sample switch. ")
            Call New DataContractSerializer(GetType(StandInData)).WriteObject(w, Build())
        End Using
    End Sub

    Public Function Build() As StandInData
        Dim d As New StandInData With {.CompanyID = 1, .CompanyPW = "sample-company-pw", .SoftwarePartnerID = 1, .SPPW = "sample-partner-pw"}

        d.Settings = New RALRIRENCompanyInfo With {
            .CompanyID = 1, .CompanyName = "Sample Company", .UserName = "sample",
            .RecordsPerBlock = 50, .YearsTransactionHistory = 2,
            .PartialSyncIntervalMinutes = 30, .PartialSyncIntervalMinutesForUpload = 30, .PartialSyncIntervalMinutesForDownload = 30,
            .RegularSyncDays = "1234567", .RegularSyncStartMinute = 0,
            .BeginSyncHourInLocalTime = 0, .EndSyncHourInLocalTime = 23,
            .DoFullSyncNextTime = False, .UploadLogsToRALRIREN = False, .LogVerbosity = 1,
            .UploadTheseEntities = "0,1,3,4,5,6,7,8,9,10,11,12,13,14,15,16,17,18,19,20,21,23,24,27,29",
            .DownloadTheseEntities = "0,11,12,17,18,19,20,21,23,25,27"}

        d.SyncStatusRows = New List(Of SyncStatusRow)

        d.CustomerAdds = New List(Of CustomerChangesFromSP)
        For i As Integer = 1 To 2
            d.CustomerAdds.Add(New CustomerChangesFromSP With {
                .CCFSP_ID = i, .ChangeType = "A", .SoftwarePartnerID = 1, .CompanyID = 1,
                .Name = "Download Customer " & i, .FullName = "Download Customer " & i, .CompanyName = "Download Customer " & i & " Ltd",
                .IsActive = True, .FirstName = "Pat", .LastName = "Download" & i,
                .BillAddress1 = i & " Sample Street", .BillAddressCity = "Sampletown", .BillAddressState = "CA", .BillAddressPostalCode = "9000" & i,
                .Phone = "555-010" & i, .Email = "customer" & i & "@example.com"})
        Next

        d.CustomerContactChanges = New List(Of CustomerContactChangesFromSP)
        For i As Integer = 1 To 2
            d.CustomerContactChanges.Add(New CustomerContactChangesFromSP With {
                .CCCFSP_ID = i, .ChangeType = If(i = 1, "A", "M"), .CompanyID = 1, .SoftwarePartnerID = 1,
                .CustomerListID = Customer1, .Name = "Contact " & i, .FullName = "Sample Customer 1:Contact " & i,
                .ContactFirstName = "Contact", .ContactLastName = CStr(i), .ContactTitle = "Buyer"})
        Next

        ' Two of each kind the program adds: invoices, sales receipts, estimates and credit memos.
        d.SalesTransactionChanges = New List(Of SalesTransactionTableChangesFromSP)
        Dim txnTypes() As String = {"Invoice", "SalesReceipt", "Estimate", "CreditMemo"}
        For i As Integer = 1 To 8
            Dim st As New SalesTransactionTableChangesFromSP With {
                .STHFSP_ID = i, .ChangeType = "A", .SoftwarePartnerID = 1, .CompanyID = 1,
                .CustomerListID = If(i Mod 2 = 1, Customer1, Customer2), .TxnType = txnTypes((i - 1) \ 2), .TxnDate = New Date(2026, 12, 1),
                .RefNumber = "DL-ST-" & i, .PONumber = "PO-" & i, .Memo = "Downloaded " & txnTypes((i - 1) \ 2) & " " & i,
                .HeaderCustomFields = New List(Of SalesTransactionHeaderCustomFieldChangesFromSP),
                .Lines = New List(Of STLineChangesFromSP)}
            st.HeaderCustomFields.Add(New SalesTransactionHeaderCustomFieldChangesFromSP With {
                .STHCFFSP_ID = i, .STHFSP_ID = i, .DataExtName = "Web Order", .DataExtValue = "WEB-" & i})
            st.Lines.Add(New STLineChangesFromSP With {
                .STLFSP_ID = i, .STHFSP_ID = i, .SequentialLineNumber = 1,
                .ItemRefListID = If(i Mod 2 = 1, Item1, Item2), .ItemRefFullName = "Sample Item " & (2 - i Mod 2), .ItemType = "Service",
                .Description = "Sample Item " & (2 - i Mod 2), .QuantityOrdered = 2D, .Rate = 12.5D, .LineTotal = 25D,
                .LineCustomFields = New List(Of SalesTransactionLineCustomFieldChangesFromSP)})
            d.SalesTransactionChanges.Add(st)
        Next

        d.SalesOrderChanges = New List(Of SalesOrderTableChangesFromSP)
        For i As Integer = 1 To 2
            Dim so As New SalesOrderTableChangesFromSP With {
                .SOHFSP_ID = i, .ChangeType = "A", .SoftwarePartnerID = 1, .CompanyID = 1,
                .CustomerListID = If(i = 1, Customer1, Customer2), .TxnDate = New Date(2026, 12, 2),
                .RefNumber = "DL-SO-" & i, .PONumber = "PO-SO-" & i, .Memo = "Downloaded sales order " & i,
                .HeaderCustomFields = New List(Of SalesOrderHeaderCustomFieldChangesFromSP),
                .Lines = New List(Of SOLineChangesFromSP)}
            so.HeaderCustomFields.Add(New SalesOrderHeaderCustomFieldChangesFromSP With {
                .SOHCFFSP_ID = i, .SOHFSP_ID = i, .DataExtName = "Web Order", .DataExtValue = "WEB-SO-" & i})
            so.Lines.Add(New SOLineChangesFromSP With {
                .SOLFSP_ID = i, .SOHFSP_ID = i,
                .ItemRefListID = If(i = 1, Item1, Item2), .ItemRefFullName = "Sample Item " & i, .ItemType = "Service",
                .Description = "Sample Item " & i, .QuantityOrdered = 3D, .Rate = 10D, .LineTotal = 30D,
                .LineCustomFields = New List(Of SalesOrderLineCustomFieldChangesFromSP)})
            d.SalesOrderChanges.Add(so)
        Next

        d.PaymentChanges = New List(Of PaymentChangesFromSP)
        For i As Integer = 1 To 2
            d.PaymentChanges.Add(New PaymentChangesFromSP With {
                .PFSP_ID = i, .ChangeType = "A", .SoftwarePartnerID = 1, .CompanyID = 1,
                .CustomerListID = If(i = 1, Customer1, Customer2), .TxnDate = New Date(2026, 12, 3),
                .RefNumber = "DL-PAY-" & i, .TotalAmount = 25D, .ApplyToTxnID = (9 + i).ToString() & "-0000000001",
                .Memo = "Payment for invoice"})
        Next

        Return d
    End Function

End Module
