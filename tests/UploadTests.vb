Imports ZaltaNex.Melvotor_ITSyncer

''' <summary>
''' Each upload job (QuickBooks to RALRIREN), run through the program's own cycle with only its
''' switches on: the RALRIREN stand-in must hold exactly the company's records of that kind, and
''' the job's status row must be closed without an error.
''' </summary>
Public Class UploadTests

    ''' <summary>
    ''' Runs a cycle with the switches, then checks that the IDs received as pType are the
    ''' company's pIDMember values of the records pKinds, and that pTable's row was closed.
    ''' </summary>
    Private Function Upload(ByVal pSwitches As String, ByVal pType As String, ByVal pTable As String, ByVal pIDMember As String, ParamArray pKinds() As String) As SyncWorld
        ' The world gets upload switches only, so no download job runs. It is returned still open;
        ' each caller's Using block disposes it, which closes QuickBooks and deletes the temporary
        ' folder.
        Dim w As New SyncWorld(pSwitches)
        Assert.True(w.Cycle())
        ' Received yields each stored record's wrapper. Value then finds the wrapper's ID before
        ' the record itself, because ID is serialized ahead of Record. Both sides are sorted full
        ' lists, so a record sent twice or missed fails the check. For example, two SalesRepRet
        ' records A and B must arrive as exactly [A, B].
        Assert.Equal(w.CompanyValues(pIDMember, pKinds), SyncWorld.Sorted(w.Received(pType), "ID"))
        AssertClosed(w, pTable)
        Return w
    End Function

    ''' <summary>
    ''' Passing Nothing accepts either "" or "Success". Passing a status, including "", demands that
    ''' exact text, as the download tests do.
    ''' </summary>
    Friend Shared Sub AssertClosed(ByVal w As SyncWorld, ByVal pTable As String, Optional ByVal pStatus As String = Nothing)
        ' StatusRows lists rows oldest first, so Last checks the most recent run of the table. If
        ' the table has no row at all, Last throws and the test fails.
        Dim row As XElement = w.StatusRows(pTable).Last
        ' ClosedDT reads as "" both when the member is absent and when it is a null Date?, so this
        ' only passes once the row has been closed.
        Assert.NotEqual("", SyncWorld.Value(row, "ClosedDT"))
        If pStatus Is Nothing Then
            Assert.Contains(SyncWorld.Value(row, "SyncStatus"), {"", "Success"})
        Else
            Assert.Equal(pStatus, SyncWorld.Value(row, "SyncStatus"))
        End If
    End Sub

    ''' <summary>
    ''' The values of pMember in the company's pChild elements of the records pKinds, sorted.
    ''' </summary>
    Private Shared Function ChildValues(ByVal w As SyncWorld, ByVal pChild As String, ByVal pMember As String, ParamArray pKinds() As String) As List(Of String)
        ' Values come from the in-memory Company document, which Cycle saved as the company file,
        ' not from what QuickBooks later wrote. A child without pMember throws rather than being
        ' skipped.
        Return w.Company.Root.Elements().Where(Function(e) pKinds.Contains(e.Name.LocalName)).Elements(pChild).Select(Function(c) c.Element(pMember).Value).OrderBy(Function(s) s).ToList
    End Function

    <Fact>
    Public Sub UploadsDeletedListRecords()
        ' Here the received type and the status table share one name. Every list upload here
        ' switches 17 on and every transaction upload switches 18 on, each beside its own job's
        ' switch.
        Using w As SyncWorld = Upload("17,16", "UpdateDeletedRecordsFromQB2RALRIREN", "UpdateDeletedRecordsFromQB2RALRIREN", "ListID", "ListDeletedRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsPaymentTerms()
        ' Standard and date-driven terms are merged into one expected list, so both kinds must
        ' arrive as PaymentTermFromQB.
        Using w As SyncWorld = Upload("17,6", "PaymentTermFromQB", "UpdatePaymentTermsFromQB2RALRIREN", "ListID", "StandardTermsRet", "DateDrivenTermsRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsSalesReps()
        Using w As SyncWorld = Upload("17,5", "SalesRepFromQB", "UpdateSalesRepsFromQB2RALRIREN", "ListID", "SalesRepRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsShipMethods()
        Using w As SyncWorld = Upload("17,7", "ShipMethodFromQB", "UpdateShipMethodsFromQB2RALRIREN", "ListID", "ShipMethodRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsJobTypes()
        Using w As SyncWorld = Upload("17,14", "JobTypeFromQB", "UpdateJobTypesFromQB2RALRIREN", "ListID", "JobTypeRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsCustomerTypes()
        Using w As SyncWorld = Upload("17,13", "CustomerTypeFromQB", "UpdateCustomerTypesFromQB2RALRIREN", "ListID", "CustomerTypeRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsUnitsOfMeasure()
        Using w As SyncWorld = Upload("17,10", "UOMSetFromQB", "UpdateUOMSetsFromQB2RALRIREN", "ListID", "UnitOfMeasureSetRet")
            ' Only direct BaseUnit and RelatedUnit children are counted. A set with one base unit
            ' and two related units expects three UOMUnitFromQB records.
            Dim units As Integer = w.Company.Root.Elements("UnitOfMeasureSetRet").Elements().Count(Function(e) e.Name.LocalName = "BaseUnit" OrElse e.Name.LocalName = "RelatedUnit")
            Assert.Equal(units, w.Received("UOMUnitFromQB").Count)
        End Using
    End Sub

    <Fact>
    Public Sub UploadsCustomersWithContactsShipToNotesAndCustomFields()
        ' Switches 11, 12 and 15 ride along with 0. Contacts, ship-to addresses, notes and custom
        ' fields must each match the company's children of every customer by one identifying
        ' member.
        Using w As SyncWorld = Upload("17,0,11,12,15", "CustomerFromQB", "UpdateCustomersFromQB2RALRIREN", "ListID", "CustomerRet")
            Assert.Equal(ChildValues(w, "ContactsRet", "ListID", "CustomerRet"), SyncWorld.Sorted(w.Received("CustomerContactFromQB"), "ContactListID"))
            Assert.Equal(ChildValues(w, "ShipToAddress", "Name", "CustomerRet"), SyncWorld.Sorted(w.Received("ShipToAddressFromQB"), "ShipToAddressName"))
            Assert.Equal(ChildValues(w, "AdditionalNotesRet", "Note", "CustomerRet"), SyncWorld.Sorted(w.Received("CustomerNoteFromQB"), "Note"))
            Assert.Equal(ChildValues(w, "DataExtRet", "DataExtValue", "CustomerRet"), SyncWorld.Sorted(w.Received("CustomerCustomFieldFromQB"), "DataExtValue"))
        End Using
    End Sub

    ''' <summary>
    ''' Every item kind the company file may hold is listed, so the upload must send each of the
    ''' twelve as ItemFromQB.
    ''' </summary>
    Private Shared ReadOnly ItemKinds() As String = {"ItemServiceRet", "ItemInventoryRet", "ItemNonInventoryRet", "ItemOtherChargeRet", "ItemDiscountRet", "ItemPaymentRet", "ItemSalesTaxRet", "ItemSalesTaxGroupRet", "ItemSubtotalRet", "ItemGroupRet", "ItemInventoryAssemblyRet", "ItemFixedAssetRet"}

    <Fact>
    Public Sub UploadsItemsOfEveryKindWithCustomFieldsAndLines()
        Using w As SyncWorld = Upload("17,1", "ItemFromQB", "UpdateItemsFromQB2RALRIREN", "ListID", ItemKinds)
            Assert.Equal(ChildValues(w, "DataExtRet", "DataExtValue", ItemKinds), SyncWorld.Sorted(w.Received("ItemCustomFieldFromQB"), "DataExtValue"))
            ' Only counts are compared here, so item lines whose quantities repeat still match one
            ' for one.
            Assert.Equal(ChildValues(w, "ItemLineRet", "Quantity", ItemKinds).Count, w.Received("ItemLineFromQB").Count)
        End Using
    End Sub

    <Fact>
    Public Sub UploadsInventorySites()
        Using w As SyncWorld = Upload("17,3", "InventorySiteFromQB", "UpdateInventorySitesFromQB2RALRIREN", "ListID", "InventorySiteRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsItemSites()
        ' Item sites are checked through their item and site references rather than an own ListID,
        ' so Upload is not used.
        Using w As New SyncWorld("17,4")
            Assert.True(w.Cycle())
            Assert.Equal(ChildValues(w, "ItemInventoryRef", "ListID", "ItemSitesRet"), SyncWorld.Sorted(w.Received("ItemSiteFromQB"), "ItemListID"))
            Assert.Equal(ChildValues(w, "InventorySiteRef", "ListID", "ItemSitesRet"), SyncWorld.Sorted(w.Received("ItemSiteFromQB"), "InventorySiteID"))
            AssertClosed(w, "UpdateItemSitesFromQB2RALRIREN")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsPriceLevelsWithPerItemPrices()
        Using w As SyncWorld = Upload("17,9", "PriceLevelFromQB", "UpdatePriceLevelsFromQB2RALRIREN", "ListID", "PriceLevelRet")
            ' Descendants counts per-item prices at any depth under a price level.
            Assert.Equal(w.Company.Root.Elements("PriceLevelRet").Descendants("PriceLevelPerItemRet").Count, w.Received("PriceLevelPerItemFromQB").Count)
        End Using
    End Sub

    <Fact>
    Public Sub UploadsDeletedTransactions()
        Using w As SyncWorld = Upload("18,8", "UpdateDeletedTransactionsFromQB2RALRIREN", "UpdateDeletedTransactionsFromQB2RALRIREN", "TxnID", "TxnDeletedRet")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsSalesTransactionsWithLinkedTransactions()
        ' Linked transactions close a second status table, and SalesReceiptRet is left out of the
        ' kinds whose LinkedTxn children are counted.
        Using w As SyncWorld = Upload("18,19,20,21,27,29", "SalesTransactionHeaderFromQB", "UpdateSalesTransactionsFromQB2RALRIREN", "TxnID", "InvoiceRet", "SalesReceiptRet", "CreditMemoRet", "EstimateRet")
            Assert.Equal(ChildValues(w, "LinkedTxn", "TxnID", "InvoiceRet", "CreditMemoRet", "EstimateRet").Count, w.Received("SalesTransactionLinkedTransactionFromQB").Count)
            AssertClosed(w, "UpdateSalesLinkedTransFromQB2RALRIREN")
        End Using
    End Sub

    <Fact>
    Public Sub UploadsSalesOrders()
        Using w As SyncWorld = Upload("18,23", "SalesOrderHeaderFromQB", "UpdateSalesOrdersFromQB2RALRIREN", "TxnID", "SalesOrderRet")
            Assert.NotEmpty(w.Received("SalesOrderLineFromQB"))
        End Using
    End Sub

    <Fact>
    Public Sub UploadsPurchaseOrders()
        Using w As SyncWorld = Upload("18,24", "PurchaseOrderHeaderFromQB", "UpdatePurchaseOrdersFromQB2RALRIREN", "TxnID", "PurchaseOrderRet")
            Assert.NotEmpty(w.Received("PurchaseOrderLineFromQB"))
        End Using
    End Sub

End Class

''' <summary>
''' The rules the uploads rest on: a QuickBooks error status, a reply other than "success", the
''' partial sync's modified-date window, and Stop during an upload.
''' </summary>
Public Class UploadRuleTests

    ''' <summary>
    ''' Answers the customers upload with Reply when it is set, and can press the window's Stop
    ''' button while the call runs.
    ''' </summary>
    Private Class CustomersService
        Inherits RalrirenServer.RalrirenService
        Public Reply As String
        Public PressStop As Boolean

        Public Sub New(ByVal w As SyncWorld)
            MyBase.New(w.Data, w.OutFolder)
        End Sub

        Public Overrides Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As List(Of ZaltaNex.RALRIREN.CustomerFromQB), ByVal ccs As List(Of ZaltaNex.RALRIREN.CustomerContactFromQB), ByVal stas As List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB), ByVal ccfs As List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB), ByVal cns As List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String
            ' The base runs first, so the records are stored even when Reply replaces the answer.
            Dim sRet As String = MyBase.UpdateCustomersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custs, ccs, stas, ccfs, cns, SyncID)
            ' BeginInvoke queues the click on the window's thread instead of running it here,
            ' while this call is still inside the cycle.
            If PressStop Then formMain.BeginInvoke(New Action(Sub() formMain.cmdStop.PerformClick()))
            Return If(Reply, sRet)
        End Function
    End Class

    <Fact>
    Public Sub QuickBooksErrorStatusClosesTheRowWithError()
        Using w As New SyncWorld("17,0")
            w.Company.Root.Elements("CustomerRet").First.Element("TimeModified").Value = "not a date"
            w.Cycle()
            UploadTests.AssertClosed(w, "UpdateCustomersFromQB2RALRIREN", "Error")
            Assert.Empty(w.Received("CustomerFromQB"))
        End Using
    End Sub

    <Fact>
    Public Sub ReplyOtherThanSuccessIsReportedInTheRow()
        Using w As New SyncWorld("17,0")
            w.Service = New CustomersService(w) With {.Reply = "database busy"}
            w.Cycle()
            ' Single also proves the failed upload opened only one row for its table.
            Dim row As XElement = w.StatusRows("UpdateCustomersFromQB2RALRIREN").Single
            Assert.Equal("Error", SyncWorld.Value(row, "SyncStatus"))
            ' The row's message carries "Uploaded failed " followed by the reply text.
            Assert.Contains("Uploaded failed database busy", SyncWorld.Value(row, "SyncMessage"))
        End Using
    End Sub

    <Fact>
    Public Sub PartialSyncUploadsOnlyWhatChangedSinceTheLastStart()
        Using w As New SyncWorld("17,0")
            ' This row is a successful partial run that started two hours ago, in UTC. The partial
            ' sync should upload only records modified after that start.
            w.Data.SyncStatusRows.Add(New RalrirenServer.SyncStatusRow With {.SyncID = 99, .CompanyID = 1, .TableName = "UpdateCustomersFromQB2RALRIREN", .SyncType = "P", .SyncStatus = "Success", .StartedDT = Date.UtcNow.AddHours(-2), .ClosedDT = Date.UtcNow.AddHours(-2)})
            Dim changed As XElement = w.Company.Root.Elements("CustomerRet").Last
            ' This customer is stamped one hour ago in local time, inside the window. The test
            ' expects the rest of the sample customers to fall before the window.
            changed.Element("TimeModified").Value = Now.AddHours(-1).ToString("yyyy-MM-ddTHH:mm:ss")
            Assert.True(w.Cycle())
            Assert.Equal({changed.Element("ListID").Value}, SyncWorld.Sorted(w.Received("CustomerFromQB"), "ID"))
        End Using
    End Sub

    <Fact>
    Public Sub StopDuringAnUploadClosesItsRowAndEndsTheCycle()
        ' Items (1) run after customers in the same cycle, so stopping during the customers upload
        ' must leave the items job without any status row.
        Using w As New SyncWorld("17,0,1")
            w.Service = New CustomersService(w) With {.PressStop = True}
            Assert.False(w.Cycle())
            UploadTests.AssertClosed(w, "UpdateCustomersFromQB2RALRIREN", "User canceled sync")
            Assert.Empty(w.StatusRows("UpdateItemsFromQB2RALRIREN"))
            Assert.Equal("User canceled syncing", formMain.lblMsg.Text)
        End Using
    End Sub

End Class
