' Replaces the RALRIREN service: the data file read at start and the rows written to the output folder.
Option Strict Off
Option Explicit On

Imports System.Runtime.Serialization
Imports ZaltaNex.RALRIREN

''' <summary>
''' Root of the data file. It holds one company: its four credentials, the settings that
''' GetCompanySettingsForQBClient hands out, any earlier sync status rows, and the pending changes
''' that the Get…FromRALRIREN2QB operations hand out. A record whose DTSent2RALRIRENFromSP is set
''' counts as already handed out.
''' </summary>
<DataContract(Name:="StandInData", [Namespace]:=StandInData.Ns)>
Public Class StandInData
    Public Const Ns As String = "http://schemas.datacontract.org/2004/07/RalrirenServer"

    <DataMember(Order:=0)> Public Property CompanyID As Integer
    <DataMember(Order:=1)> Public Property CompanyPW As String
    <DataMember(Order:=2)> Public Property SoftwarePartnerID As Integer
    <DataMember(Order:=3)> Public Property SPPW As String
    <DataMember(Order:=4)> Public Property Settings As RALRIRENCompanyInfo
    <DataMember(Order:=5)> Public Property SyncStatusRows As List(Of SyncStatusRow)
    <DataMember(Order:=6)> Public Property CustomerAdds As List(Of CustomerChangesFromSP)
    <DataMember(Order:=7)> Public Property CustomerContactChanges As List(Of CustomerContactChangesFromSP)
    <DataMember(Order:=8)> Public Property SalesTransactionChanges As List(Of SalesTransactionTableChangesFromSP)
    <DataMember(Order:=9)> Public Property SalesOrderChanges As List(Of SalesOrderTableChangesFromSP)
    <DataMember(Order:=10)> Public Property PaymentChanges As List(Of PaymentChangesFromSP)
End Class

''' <summary>
''' One UpdateSyncStatus row: opened by a call with SyncID 0, closed by the next call with its ID.
''' Times are the server clock (UTC).
''' </summary>
<DataContract(Name:="SyncStatusRow", [Namespace]:=StandInData.Ns)>
Public Class SyncStatusRow
    <DataMember(Order:=0)> Public Property SyncID As Long
    <DataMember(Order:=1)> Public Property CompanyID As Integer
    <DataMember(Order:=2)> Public Property TableName As String
    <DataMember(Order:=3)> Public Property SyncType As String
    <DataMember(Order:=4)> Public Property SyncStatus As String
    <DataMember(Order:=5)> Public Property SyncMessage As String
    <DataMember(Order:=6)> Public Property StartedDT As Date
    <DataMember(Order:=7)> Public Property ClosedDT As Date?
End Class

''' <summary>
''' A record received from the program, kept under Key = company|ID[|part]. ID is the QuickBooks
''' ListID/TxnID the record belongs to; in the UpdateStatusFor… files it is the record ID the status
''' reports on (IDofRecordBeingUpdated), in the UpdateDeleted… files the deleted QBID.
''' </summary>
<DataContract(Name:="Stored{0}", [Namespace]:=StandInData.Ns)>
Public Class StoredRecord(Of T)
    <DataMember(Order:=0)> Public Property Key As String
    <DataMember(Order:=1)> Public Property CompanyID As Integer
    <DataMember(Order:=2)> Public Property ID As String
    <DataMember(Order:=3)> Public Property SyncID As Long
    <DataMember(Order:=4)> Public Property ReceivedDT As Date
    <DataMember(Order:=5)> Public Property DeletedDT As Date?
    <DataMember(Order:=6)> Public Property Record As T
End Class

''' <summary>One line per operation call: what came in and what went back.</summary>
<DataContract(Name:="CallLogEntry", [Namespace]:=StandInData.Ns)>
Public Class CallLogEntry
    <DataMember(Order:=0)> Public Property CalledDT As Date
    <DataMember(Order:=1)> Public Property Operation As String
    <DataMember(Order:=2)> Public Property CompanyID As Integer
    <DataMember(Order:=3)> Public Property SyncID As Long
    <DataMember(Order:=4)> Public Property Records As Integer
    <DataMember(Order:=5)> Public Property Result As String
End Class
