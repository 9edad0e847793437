' Replaces the RALRIREN service: the operations of ICISM_V0001_001_QB that the program calls.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.Xml
Imports ZaltaNex.RALRIREN

''' <summary>
''' One instance serves every call, one call at a time. Each call checks the four credentials
''' against the data file, does its work, and rewrites the output files it touched, so the
''' folder always shows the state after the last call.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Single,
                 IncludeExceptionDetailInFaults:=True, MaxItemsInObjectGraph:=Integer.MaxValue)>
Public Class RalrirenService
    Implements ICISM_V0001_001_QB

    Private ReadOnly Data As StandInData
    Private ReadOnly OutFolder As String
    ' Received records by element type name, and download results / deletions by operation name.
    Private ReadOnly Uploads As New Dictionary(Of String, ITable)
    Private ReadOnly Results As New Dictionary(Of String, ITable)
    Private ReadOnly CallLog As New List(Of CallLogEntry)

    Public Sub New(pData As StandInData, pOutFolder As String)
        Data = pData
        OutFolder = pOutFolder
        If Data.SyncStatusRows Is Nothing Then Data.SyncStatusRows = New List(Of SyncStatusRow)
        If Data.CustomerAdds Is Nothing Then Data.CustomerAdds = New List(Of CustomerChangesFromSP)
        If Data.CustomerContactChanges Is Nothing Then Data.CustomerContactChanges = New List(Of CustomerContactChangesFromSP)
        If Data.SalesTransactionChanges Is Nothing Then Data.SalesTransactionChanges = New List(Of SalesTransactionTableChangesFromSP)
        If Data.SalesOrderChanges Is Nothing Then Data.SalesOrderChanges = New List(Of SalesOrderTableChangesFromSP)
        If Data.PaymentChanges Is Nothing Then Data.PaymentChanges = New List(Of PaymentChangesFromSP)
        Directory.CreateDirectory(OutFolder)
        SaveFile("SyncStatus.xml", Data.SyncStatusRows)
        SaveFile("CustomerChangesFromSP.xml", Data.CustomerAdds)
        SaveFile("CustomerContactChangesFromSP.xml", Data.CustomerContactChanges)
        SaveFile("SalesTransactionTableChangesFromSP.xml", Data.SalesTransactionChanges)
        SaveFile("SalesOrderTableChangesFromSP.xml", Data.SalesOrderChanges)
        SaveFile("PaymentChangesFromSP.xml", Data.PaymentChanges)
        SaveFile("CallLog.xml", CallLog)
    End Sub

#Region "Helpers"

    Private Interface ITable
        Function MarkDeleted(pCompanyID As Integer, pQBID As String, pWhen As Date) As Boolean
        Sub Save(pService As RalrirenService)
    End Interface

    Private Class Table(Of T)
        Implements ITable

        Public FileName As String
        Public ReadOnly Rows As New List(Of StoredRecord(Of T))
        Private ReadOnly ByKey As New Dictionary(Of String, StoredRecord(Of T))

        ' A record sent again replaces the stored one and is live again.
        Public Sub Upsert(pKey As String, pCompanyID As Integer, pQBID As String, pSyncID As Long, pRecord As T)
            Dim row As StoredRecord(Of T) = Nothing
            If Not ByKey.TryGetValue(pKey, row) Then
                row = New StoredRecord(Of T) With {.Key = pKey}
                ByKey.Add(pKey, row)
                Rows.Add(row)
            End If
            row.CompanyID = pCompanyID
            row.ID = pQBID
            row.SyncID = pSyncID
            row.ReceivedDT = Date.UtcNow
            row.DeletedDT = Nothing
            row.Record = pRecord
        End Sub

        Public Function MarkDeleted(pCompanyID As Integer, pQBID As String, pWhen As Date) As Boolean Implements ITable.MarkDeleted
            Dim found As Boolean = False
            For Each row In Rows
                If row.CompanyID = pCompanyID AndAlso String.Equals(row.ID, pQBID, StringComparison.OrdinalIgnoreCase) Then
                    row.DeletedDT = pWhen
                    found = True
                End If
            Next
            Return found
        End Function

        Public Sub Save(pService As RalrirenService) Implements ITable.Save
            pService.SaveFile(FileName, Rows)
        End Sub
    End Class

    ''' <summary>
    ''' Stores each record of pList under company|QB ID[|part] in the table pName of pTables
    ''' (file pName.xml) and rewrites that file. Returns the number of records received.
    ''' </summary>
    Private Function Store(Of T)(pTables As Dictionary(Of String, ITable), pName As String, pCompanyID As Integer, pSyncID As Long,
                                 pList As List(Of T), pQBID As Func(Of T, String), Optional pPart As Func(Of T, String) = Nothing) As Integer
        If pList Is Nothing Then Return 0
        Dim it As ITable = Nothing
        If Not pTables.TryGetValue(pName, it) Then
            it = New Table(Of T) With {.FileName = pName & ".xml"}
            pTables.Add(pName, it)
        End If
        Dim table As Table(Of T) = DirectCast(it, Table(Of T))
        For Each r In pList
            Dim qbid As String = pQBID(r)
            Dim key As String = pCompanyID.ToString() & "|" & qbid
            If pPart IsNot Nothing Then key &= "|" & pPart(r)
            table.Upsert(key, pCompanyID, qbid, pSyncID, r)
        Next
        table.Save(Me)
        Return pList.Count
    End Function

    ''' <summary>Stores the records of an upload, one table per element type.</summary>
    Private Function Received(Of T)(pCompanyID As Integer, pSyncID As Long, pList As List(Of T),
                                    pQBID As Func(Of T, String), Optional pPart As Func(Of T, String) = Nothing) As Integer
        Return Store(Uploads, GetType(T).Name, pCompanyID, pSyncID, pList, pQBID, pPart)
    End Function

    ''' <summary>
    ''' Hands out the next pBlockSize pending records of pQueue (those of the company not yet
    ''' handed out; pAdds True = only ChangeType "A", False = only the others, Nothing = all) and
    ''' marks them handed out under pSyncID, so each goes out once.
    ''' </summary>
    Private Function HandOut(Of T)(pOperation As String, pCompanyID As Integer, pSyncID As Long, pBlockSize As Integer,
                                   pQueue As List(Of T), Optional pAdds As Boolean? = Nothing) As List(Of T)
        Dim block As New List(Of T)
        For Each r In pQueue
            If block.Count >= pBlockSize Then Exit For
            If CInt(GetVal(r, "CompanyID")) <> pCompanyID Then Continue For
            If GetVal(r, "DTSent2RALRIRENFromSP") IsNot Nothing Then Continue For
            If pAdds.HasValue AndAlso (UCase(Trim(CStr(GetVal(r, "ChangeType")))) = "A") <> pAdds.Value Then Continue For
            block.Add(r)
        Next
        Dim sentAt As Date = Date.UtcNow
        For Each r In block
            SetVal(r, "SyncID", pSyncID)
            SetVal(r, "DTSent2RALRIRENFromSP", sentAt)
        Next
        SaveFile(GetType(T).Name & ".xml", pQueue)
        Log(pOperation, pCompanyID, pSyncID, block.Count, block.Count.ToString() & " handed out")
        Return block
    End Function

    ''' <summary>
    ''' Records each result of a download: StatusFromQB and MessageFromQB go onto the queued record
    ''' whose pIDName equals IDofRecordBeingUpdated, and the whole status (with the new QuickBooks
    ''' ID and the nested line / custom field statuses) is stored in the file pOperation.xml.
    ''' </summary>
    Private Function RecordResults(Of T, S As UpdateStatusFromQB)(pOperation As String, pCompanyID As Integer, pSyncID As Long,
                                                               pStatuses As List(Of S), pQueue As List(Of T), pIDName As String) As String
        If pStatuses Is Nothing Then pStatuses = New List(Of S)
        For Each st In pStatuses
            For Each r In pQueue
                If CInt(GetVal(r, "CompanyID")) = pCompanyID AndAlso st.IDofRecordBeingUpdated.HasValue AndAlso
                   CInt(GetVal(r, pIDName)) = st.IDofRecordBeingUpdated.Value Then
                    SetVal(r, "StatusFromQB", st.StatusFromQB)
                    SetVal(r, "MessageFromQB", st.MessageFromQB)
                End If
            Next
        Next
        Store(Results, pOperation, pCompanyID, pSyncID, pStatuses, Function(st) CStr(st.IDofRecordBeingUpdated))
        SaveFile(GetType(T).Name & ".xml", pQueue)
        Log(pOperation, pCompanyID, pSyncID, pStatuses.Count, "success")
        Return "success"
    End Function

    ''' <summary>
    ''' Marks every stored upload record of the company with a deleted QBID as deleted, keeps the
    ''' deletions in pOperation.xml, and returns the QBIDs it held no record for.
    ''' </summary>
    Private Function Deleted(pOperation As String, pCompanyID As Integer, pSyncID As Long, pIncoming As List(Of DeletedRecordFromQB)) As List(Of String)
        Dim unknown As New List(Of String)
        If pIncoming Is Nothing Then pIncoming = New List(Of DeletedRecordFromQB)
        For Each d In pIncoming
            Dim found As Boolean = False
            For Each table In Uploads.Values
                If table.MarkDeleted(pCompanyID, d.QBID, If(d.DeletedDT, Date.UtcNow)) Then found = True
            Next
            If Not found Then unknown.Add(d.QBID)
        Next
        For Each table In Uploads.Values
            table.Save(Me)
        Next
        Store(Results, pOperation, pCompanyID, pSyncID, pIncoming, Function(d) d.QBID)
        Log(pOperation, pCompanyID, pSyncID, pIncoming.Count, unknown.Count.ToString() & " unknown")
        Return unknown
    End Function

    Private Shared Function GetVal(pObj As Object, pName As String) As Object
        Return pObj.GetType().GetProperty(pName).GetValue(pObj, Nothing)
    End Function

    Private Shared Sub SetVal(pObj As Object, pName As String, pValue As Object)
        pObj.GetType().GetProperty(pName).SetValue(pObj, pValue, Nothing)
    End Sub

    Private Shared Function Fault(pCode As String, pMessage As String) As FaultException(Of RALRIRENException)
        Return New FaultException(Of RALRIRENException)(New RALRIRENException With {.RALRIRENErrorCode = pCode, .RALRIRENErrorMessage = pMessage}, New FaultReason(pMessage))
    End Function

    Private Sub CheckCompany(pCompanyID As Integer, pCompanyPW As String, pSoftwarePartnerID As Integer, pSPPW As String)
        If pCompanyID <> Data.CompanyID OrElse Not String.Equals(pCompanyPW, Data.CompanyPW) OrElse
           pSoftwarePartnerID <> Data.SoftwarePartnerID OrElse Not String.Equals(pSPPW, Data.SPPW) Then
            Log("CheckCompany", pCompanyID, 0, 0, "refused")
            Throw Fault("InvalidCredentials", "Company " & pCompanyID & " / software partner " & pSoftwarePartnerID & ": credentials not accepted")
        End If
    End Sub

    Private Sub Log(pOperation As String, pCompanyID As Integer, pSyncID As Long, pRecords As Integer, pResult As String)
        CallLog.Add(New CallLogEntry With {.CalledDT = Date.UtcNow, .Operation = pOperation, .CompanyID = pCompanyID, .SyncID = pSyncID, .Records = pRecords, .Result = pResult})
        SaveFile("CallLog.xml", CallLog)
        Console.WriteLine(Date.UtcNow.ToString("HH:mm:ss") & " " & pOperation & " sync " & pSyncID & ": " & pRecords & " records -> " & pResult)
    End Sub

    ''' <summary>Writes pValue with DataContractSerializer, indented, to the output folder.</summary>
    Friend Sub SaveFile(pFileName As String, pValue As Object)
        Dim path As String = IO.Path.Combine(OutFolder, pFileName)
        Dim tmp As String = path & ".tmp"
        Dim settings As New XmlWriterSettings With {.Indent = True}
        Using w As XmlWriter = XmlWriter.Create(tmp, settings)
            Call New DataContractSerializer(pValue.GetType()).WriteObject(w, pValue)
        End Using
        If File.Exists(path) Then File.Delete(path)
        File.Move(tmp, path)
    End Sub

    Private Shared Function TableKey(pTableName As String) As String
        Return If(pTableName, "").Trim().ToLowerInvariant().Replace("cism", "ralriren")
    End Function

    Private Shared Function ClosedWithoutError(pRow As SyncStatusRow) As Boolean
        If Not pRow.ClosedDT.HasValue Then Return False
        Dim st As String = If(pRow.SyncStatus, "").Trim()
        Return st = "" OrElse st.Equals("Success", StringComparison.OrdinalIgnoreCase)
    End Function

#End Region

#Region "Company, sync status and clock"

    Public Function GetCompanySettingsForQBClient(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal pResetVariables As Boolean) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QB.GetCompanySettingsForQBClient
        CheckCompany(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        Log("GetCompanySettingsForQBClient", RALRIRENCompanyID, 0, 1, "settings")
        Return Data.Settings
    End Function

    ''' <summary>
    ''' SyncID 0 opens a new row and returns its ID; any other ID closes that row with the status
    ''' and message given (the program sends each row one opening and one closing call).
    ''' </summary>
    Public Function UpdateSyncStatus(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal TableName As String, ByVal SyncType As String, ByVal SyncStatus As String, ByVal SyncMessage As String) As Long Implements ICISM_V0001_001_QB.UpdateSyncStatus
        CheckCompany(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        Dim row As SyncStatusRow
        If SyncID = 0 Then
            Dim nextID As Long = 1
            If Data.SyncStatusRows.Count > 0 Then nextID = Data.SyncStatusRows.Max(Function(r) r.SyncID) + 1
            row = New SyncStatusRow With {.SyncID = nextID, .CompanyID = RALRIRENCompanyID, .TableName = TableName, .SyncType = SyncType,
                                          .SyncStatus = SyncStatus, .SyncMessage = SyncMessage, .StartedDT = Date.UtcNow}
            Data.SyncStatusRows.Add(row)
        Else
            row = Data.SyncStatusRows.FirstOrDefault(Function(r) r.SyncID = SyncID AndAlso r.CompanyID = RALRIRENCompanyID)
            If row Is Nothing Then Throw Fault("UnknownSyncID", "No sync status row " & SyncID & " for company " & RALRIRENCompanyID)
            row.SyncStatus = SyncStatus
            row.SyncMessage = SyncMessage
            row.ClosedDT = Date.UtcNow
        End If
        SaveFile("SyncStatus.xml", Data.SyncStatusRows)
        Log("UpdateSyncStatus", RALRIRENCompanyID, row.SyncID, 0, If(SyncID = 0, "opened ", "closed ") & TableName & " '" & SyncStatus & "'")
        Return row.SyncID
    End Function

    ''' <summary>
    ''' The start of the latest row of that table closed with status "" or "Success"; 1/1/1900 when
    ''' there is none. The download keys get…fromcism2qb match the Get…FromRALRIREN2QB rows.
    ''' </summary>
    Public Function GetLastSuccessfulSyncStartDateTime(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TableName As String) As Date Implements ICISM_V0001_001_QB.GetLastSuccessfulSyncStartDateTime
        CheckCompany(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        Dim key As String = TableKey(TableName)
        Dim last As SyncStatusRow = Data.SyncStatusRows.Where(Function(r) r.CompanyID = RALRIRENCompanyID AndAlso TableKey(r.TableName) = key AndAlso ClosedWithoutError(r)).
                                    OrderByDescending(Function(r) r.StartedDT).FirstOrDefault()
        Dim result As Date = If(last Is Nothing, New Date(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc), Date.SpecifyKind(last.StartedDT, DateTimeKind.Utc))
        Log("GetLastSuccessfulSyncStartDateTime", RALRIRENCompanyID, If(last Is Nothing, 0, last.SyncID), 0, TableName & " " & result.ToString("o"))
        Return result
    End Function

    Public Function GetRALRIRENServerCurrentDateTime() As Date Implements ICISM_V0001_001_QB.GetRALRIRENServerCurrentDateTime
        Dim now As Date = Date.UtcNow
        Log("GetRALRIRENServerCurrentDateTime", 0, 0, 0, now.ToString("o"))
        Return now
    End Function

#End Region

#Region "Uploads from QuickBooks"

    Public Function UpdatePaymentTermsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of PaymentTermFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdatePaymentTermsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incoming, Function(r) r.PaymentTermListID)
        Log("UpdatePaymentTermsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateSalesRepsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of SalesRepFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateSalesRepsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incoming, Function(r) r.SalesRepListID)
        Log("UpdateSalesRepsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateShipMethodsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of ShipMethodFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateShipMethodsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incoming, Function(r) r.ShipMethodListID)
        Log("UpdateShipMethodsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateJobTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of JobTypeFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateJobTypesFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incoming, Function(r) r.JobTypeListID)
        Log("UpdateJobTypesFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateCustomerTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of CustomerTypeFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateCustomerTypesFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incoming, Function(r) r.CustomerTypeListID)
        Log("UpdateCustomerTypesFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateUOMSetsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingUOMSs As List(Of UOMSetFromQB), ByVal incomingUOMUs As List(Of UOMUnitFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateUOMSetsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incomingUOMSs, Function(r) r.UOMSetListID)
        Received(RALRIRENCompanyID, SyncID, incomingUOMUs, Function(r) r.UOMSetListID, Function(r) r.UOMUnitName)
        Log("UpdateUOMSetsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Overridable Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As List(Of CustomerFromQB), ByVal ccs As List(Of CustomerContactFromQB), ByVal stas As List(Of ShipToAddressFromQB), ByVal ccfs As List(Of CustomerCustomFieldFromQB), ByVal cns As List(Of CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateCustomersFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, custs, Function(r) r.CustomerListID)
        Received(RALRIRENCompanyID, SyncID, ccs, Function(r) r.CustomerListID, Function(r) r.ContactListID)
        Received(RALRIRENCompanyID, SyncID, stas, Function(r) r.CustomerListID, Function(r) r.ShipToAddressName)
        Received(RALRIRENCompanyID, SyncID, ccfs, Function(r) r.CustomerListID, Function(r) r.DataExtName)
        Received(RALRIRENCompanyID, SyncID, cns, Function(r) r.CustomerListID, Function(r) r.NoteID)
        Log("UpdateCustomersFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateItemsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal items As List(Of ItemFromQB), ByVal icfs As List(Of ItemCustomFieldFromQB), ByVal ils As List(Of ItemLineFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateItemsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, items, Function(r) r.ItemListID)
        Received(RALRIRENCompanyID, SyncID, icfs, Function(r) r.ItemListID, Function(r) r.DataExtName)
        Received(RALRIRENCompanyID, SyncID, ils, Function(r) r.ItemListID, Function(r) r.LineNumber & "|" & r.ItemLineListID)
        Log("UpdateItemsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateInventorySitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal sites As List(Of InventorySiteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateInventorySitesFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, sites, Function(r) r.InventorySiteID)
        Log("UpdateInventorySitesFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateItemSitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal itemsites As List(Of ItemSiteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateItemSitesFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, itemsites, Function(r) r.ItemListID, Function(r) r.InventorySiteID & "|" & r.InventorySiteLocationID)
        Log("UpdateItemSitesFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdatePriceLevelsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingPL As List(Of PriceLevelFromQB), ByVal incomingPLPI As List(Of PriceLevelPerItemFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdatePriceLevelsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, incomingPL, Function(r) r.PriceLevelListID)
        Received(RALRIRENCompanyID, SyncID, incomingPLPI, Function(r) r.PriceLevelListID, Function(r) r.ItemRefListID)
        Log("UpdatePriceLevelsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateSalesTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As List(Of SalesTransactionHeaderFromQB), ByVal headercfs As List(Of SalesTransactionHeaderCustomFieldFromQB), ByVal lines As List(Of SalesTransactionLineFromQB), ByVal linecfs As List(Of SalesTransactionLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateSalesTransactionsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, headers, Function(r) r.TxnID)
        Received(RALRIRENCompanyID, SyncID, headercfs, Function(r) r.SalesTransactionHeaderTxnID, Function(r) r.DataExtName)
        Received(RALRIRENCompanyID, SyncID, lines, Function(r) r.TxnHeaderID, Function(r) r.TxnLineID)
        Received(RALRIRENCompanyID, SyncID, linecfs, Function(r) r.SalesTransactionLineTxnHeaderID, Function(r) r.SalesTransactionLineTxnLineID & "|" & r.DataExtName)
        Log("UpdateSalesTransactionsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateSalesLinkedTransFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal linkedtrans As List(Of SalesTransactionLinkedTransactionFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateSalesLinkedTransFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, linkedtrans, Function(r) r.TxnID, Function(r) r.TxnID_LineID)
        Log("UpdateSalesLinkedTransFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateSalesOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As List(Of SalesOrderHeaderFromQB), ByVal headercfs As List(Of SalesOrderHeaderCustomFieldFromQB), ByVal lines As List(Of SalesOrderLineFromQB), ByVal linecfs As List(Of SalesOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateSalesOrdersFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, headers, Function(r) r.TxnID)
        Received(RALRIRENCompanyID, SyncID, headercfs, Function(r) r.SalesOrderHeaderTxnID, Function(r) r.DataExtName)
        Received(RALRIRENCompanyID, SyncID, lines, Function(r) r.TxnHeaderID, Function(r) r.TxnLineID)
        Received(RALRIRENCompanyID, SyncID, linecfs, Function(r) r.SalesOrderLineTxnHeaderID, Function(r) r.SalesOrderLineTxnLineID & "|" & r.DataExtName)
        Log("UpdateSalesOrdersFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdatePurchaseOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As List(Of PurchaseOrderHeaderFromQB), ByVal headercfs As List(Of PurchaseOrderHeaderCustomFieldFromQB), ByVal lines As List(Of PurchaseOrderLineFromQB), ByVal linecfs As List(Of PurchaseOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdatePurchaseOrdersFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Dim n As Integer = Received(RALRIRENCompanyID, SyncID, headers, Function(r) r.TxnID)
        Received(RALRIRENCompanyID, SyncID, headercfs, Function(r) r.PurchaseOrderHeaderTxnID, Function(r) r.DataExtName)
        Received(RALRIRENCompanyID, SyncID, lines, Function(r) r.TxnHeaderID, Function(r) r.TxnLineID)
        Received(RALRIRENCompanyID, SyncID, linecfs, Function(r) r.PurchaseOrderLineTxnHeaderID, Function(r) r.PurchaseOrderLineTxnLineID & "|" & r.DataExtName)
        Log("UpdatePurchaseOrdersFromQB2RALRIREN", RALRIRENCompanyID, SyncID, n, "success")
        Return "success"
    End Function

    Public Function UpdateDeletedRecordsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of DeletedRecordFromQB), ByVal SyncID As Long) As List(Of String) Implements ICISM_V0001_001_QB.UpdateDeletedRecordsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return Deleted("UpdateDeletedRecordsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, incoming)
    End Function

    Public Function UpdateDeletedTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As List(Of DeletedRecordFromQB), ByVal SyncID As Long) As List(Of String) Implements ICISM_V0001_001_QB.UpdateDeletedTransactionsFromQB2RALRIREN
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return Deleted("UpdateDeletedTransactionsFromQB2RALRIREN", RALRIRENCompanyID, SyncID, incoming)
    End Function

#End Region

#Region "Downloads to QuickBooks"

    Public Function GetCustomerAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerAddsFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetCustomerAddsFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.CustomerAdds, True)
    End Function

    Public Overridable Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As List(Of CustomerInfoUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForCustomerChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return RecordResults("UpdateStatusForCustomerChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, ListOfUpdateStatusFromQB, Data.CustomerAdds, "CCFSP_ID")
    End Function

    Public Function GetCustomerContactAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerContactChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerContactAddsFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetCustomerContactAddsFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.CustomerContactChanges, True)
    End Function

    Public Function GetCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerContactChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerContactChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetCustomerContactChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.CustomerContactChanges, False)
    End Function

    Public Function GetSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of SalesTransactionTableChangesFromSP) Implements ICISM_V0001_001_QB.GetSalesTransactionChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetSalesTransactionChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.SalesTransactionChanges)
    End Function

    Public Function UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesTransactionUpdateStatusFromQB As List(Of SalesTransactionUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return RecordResults("UpdateStatusForSalesTransactionChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, ListOfSalesTransactionUpdateStatusFromQB, Data.SalesTransactionChanges, "STHFSP_ID")
    End Function

    Public Function GetSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of SalesOrderTableChangesFromSP) Implements ICISM_V0001_001_QB.GetSalesOrderChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetSalesOrderChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.SalesOrderChanges)
    End Function

    Public Function UpdateStatusForSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesOrderUpdateStatusFromQB As List(Of SalesOrderUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForSalesOrderChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return RecordResults("UpdateStatusForSalesOrderChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, ListOfSalesOrderUpdateStatusFromQB, Data.SalesOrderChanges, "SOHFSP_ID")
    End Function

    Public Function GetPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of PaymentChangesFromSP) Implements ICISM_V0001_001_QB.GetPaymentChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return HandOut("GetPaymentChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, BlockSize, Data.PaymentChanges)
    End Function

    Public Function UpdateStatusForPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForPaymentChangesFromRALRIREN2QB
        CheckCompany(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW)
        Return RecordResults("UpdateStatusForPaymentChangesFromRALRIREN2QB", RALRIRENCompanyID, SyncID, ListOfUpdateStatusFromQB, Data.PaymentChanges, "PFSP_ID")
    End Function

#End Region

#Region "Not called by the program"

    Public Function UpdateSyncPersistentTimeout(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ChangeWhat As String, ByVal TimeOut As Integer) As Boolean Implements ICISM_V0001_001_QB.UpdateSyncPersistentTimeout
        Throw New NotSupportedException("UpdateSyncPersistentTimeout")
    End Function

    Public Function RestartSync(ByVal pRALRIRENCompanyID As Integer, ByVal pCISMPW As String, ByVal pSoftwarePartnerID As Integer, ByVal pSPPW As String, ByVal pTable As String) As Boolean Implements ICISM_V0001_001_QB.RestartSync
        Throw New NotSupportedException("RestartSync")
    End Function

    Public Function GetCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerChangesFromRALRIREN2QB
        Throw New NotSupportedException("GetCustomerChangesFromRALRIREN2QB")
    End Function

    Public Function UpdateStatusForCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForCustomerContactChangesFromRALRIREN2QB
        Throw New NotSupportedException("UpdateStatusForCustomerContactChangesFromRALRIREN2QB")
    End Function

    Public Function GetCustomerNoteAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerNoteChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerNoteAddsFromRALRIREN2QB
        Throw New NotSupportedException("GetCustomerNoteAddsFromRALRIREN2QB")
    End Function

    Public Function GetCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As List(Of CustomerNoteChangesFromSP) Implements ICISM_V0001_001_QB.GetCustomerNoteChangesFromRALRIREN2QB
        Throw New NotSupportedException("GetCustomerNoteChangesFromRALRIREN2QB")
    End Function

    Public Function UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QB.UpdateStatusForCustomerNoteChangesFromRALRIREN2QB
        Throw New NotSupportedException("UpdateStatusForCustomerNoteChangesFromRALRIREN2QB")
    End Function

    Public Function UpdateCustomerNotesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custnotes As List(Of CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateCustomerNotesFromQB2RALRIREN
        Throw New NotSupportedException("UpdateCustomerNotesFromQB2RALRIREN")
    End Function

    Public Function UpdateBuildAssembliesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As List(Of BuildAssemblyHeaderFromQB), ByVal lines As List(Of BuildAssemblyLineFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QB.UpdateBuildAssembliesFromQB2RALRIREN
        Throw New NotSupportedException("UpdateBuildAssembliesFromQB2RALRIREN")
    End Function

    Public Function CheckDbConnection() As String Implements ICISM_V0001_001_QB.CheckDbConnection
        Throw New NotSupportedException("CheckDbConnection")
    End Function

#End Region

End Class
