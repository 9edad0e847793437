' Declares the client-side WCF service contract that a desktop sync client uses to exchange
' records with the RALRIREN service, with one request/reply operation per call. Data moves in two
' directions. Get...FromRALRIREN2QB operations return pending changes a page at a time, and
' UpdateStatusFor... operations report per-record results for what was fetched.
' Update...FromQB2RALRIREN operations push lists of local records up, each tagged with a SyncID.
' Sync bookkeeping (settings, status, restart, timestamps, timeout) and two parameterless checks
' sit beside them. Apart from those two checks, every operation carries the company ID, company
' password, partner ID and partner password as ordinary body parameters, so each request message
' holds its own credentials. Option Strict On makes implicit narrowing, such as Long to Integer, a
' compile error.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The client configuration finds this contract by ConfigurationName, so the endpoint's
    ''' contract setting in the application config must read RALRIREN.ICISM_V0001_001_QB. Renaming the
    ''' VB interface does not change that lookup, but editing ConfigurationName does. The contract
    ''' Namespace is the prefix of every Action string below, and the service matches messages on
    ''' those strings, so it cannot change on the client side alone.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="https://www.ledgerbridge.example/2015/06", ConfigurationName:="RALRIREN.ICISM_V0001_001_QB")>  _
    Public Interface ICISM_V0001_001_QB
        
        ''' <summary>
        ''' Each Action and ReplyAction is one string split over lines with "&amp;", and only the
        ''' joined value goes into the message. For example, "GetCompanySettingsF" &amp;
        ''' "orQBClient" joins to end in ICISM_V0001_001_QB/GetCompanySettingsForQBClient. A stray
        ''' space or a lost character at a split gives a different action, and the service will not
        ''' dispatch the call to this operation. Every operation uses the same pattern: contract
        ''' namespace, then interface name, then operation name. The reply action adds "Response"
        ''' and the fault action adds "RALRIRENExceptionFault". Keep that pattern when adding or editing
        ''' an operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCompanySettingsF"& _ 
            "orQBClient", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCompanySettingsF"& _ 
            "orQBClientResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCompanySettingsF"& _ 
            "orQBClientRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsForQBClient(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal pResetVariables As Boolean) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' The FaultContract lets a RALRIRENException fault raised by the service reach the caller as
        ''' FaultException(Of RALRIRENException), with its detail object readable. Without the
        ''' attribute, the same fault would arrive as an untyped FaultException, and handlers that
        ''' catch the typed form would miss it. The Name and Namespace must match how the service
        ''' serializes the detail. The namespace given is the DataContractSerializer default for a
        ''' CLR namespace called RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncPersist"& _ 
            "entTimeout", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncPersist"& _ 
            "entTimeoutResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncPersist"& _ 
            "entTimeoutRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSyncPersistentTimeout(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ChangeWhat As String, ByVal TimeOut As Integer) As Boolean
        
        ''' <summary>
        ''' The Action is written on one line. The ReplyAction joins "UpdateSyncStatusResp" and
        ''' "onse" into ...UpdateSyncStatusResponse, and the fault Action joins
        ''' "UpdateSyncStatusRALRIRENEx" and "ceptionFault". The return type is Long, the same as
        ''' SyncID, so the two assign to each other directly. Under Option Strict, putting either
        ''' into an Integer needs an explicit CInt, which throws OverflowException for anything
        ''' above 2,147,483,647. TableName, SyncType, SyncStatus and SyncMessage are plain strings,
        ''' and no enumeration limits them, so a misspelled value reaches the service unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncStatus", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncStatusResp"& _ 
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSyncStatusRALRIRENEx"& _ 
            "ceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSyncStatus(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal TableName As String, ByVal SyncType As String, ByVal SyncStatus As String, ByVal SyncMessage As String) As Long
        
        ''' <summary>
        ''' Unlike the other operations, these parameters carry a p prefix, and the password is
        ''' named pCISMPW. WCF writes each parameter name as an element name in the request body.
        ''' Renaming pTable to TableName to match UpdateSyncStatus would change the element on the
        ''' wire so it no longer lines up with the service's parameter. The ReplyAction joins
        ''' "RestartSyncRespons" and "e", and the fault Action joins "RestartSyncRALRIRENException"
        ''' and "Fault". A False return and a fault are separate outcomes, so a caller needs both a
        ''' value check and a catch.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/RestartSync", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/RestartSyncRespons"& _ 
            "e"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/RestartSyncRALRIRENException"& _ 
            "Fault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function RestartSync(ByVal pRALRIRENCompanyID As Integer, ByVal pCISMPW As String, ByVal pSoftwarePartnerID As Integer, ByVal pSPPW As String, ByVal pTable As String) As Boolean
        
        ''' <summary>
        ''' Date is a structure, so a successful call always yields a value and never Nothing. Any
        ''' failure arrives as an exception, such as the RALRIRENException fault, not as an empty
        ''' result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSync"& _ 
            "StartDateTime", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSync"& _ 
            "StartDateTimeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSync"& _ 
            "StartDateTimeRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetLastSuccessfulSyncStartDateTime(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TableName As String) As Date
        
        ''' <summary>
        ''' This is one of only two operations with no parameters, so it sends no company or partner
        ''' credentials and can be called before any company settings are loaded. Both the Action
        ''' and the ReplyAction split at "GetRALRIRENServerCurrentDa" and "teTime".
        ''' DataContractSerializer carries a DateTime's Kind with the value. Whether the result
        ''' reads as UTC, local or unspecified therefore depends on how the service built it.
        ''' Comparing it to the client's own clock without checking Kind can be off by the UTC
        ''' offset.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDa"& _ 
            "teTime", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDa"& _ 
            "teTimeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDa"& _ 
            "teTimeRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetRALRIRENServerCurrentDateTime() As Date
        
        ''' <summary>
        ''' The Action joins "GetCustomerAddsFromC" and "ISM2QB" into ...GetCustomerAddsFromCISM2QB,
        ''' which is not the VB method name. Only the attribute strings reach the wire. The VB
        ''' method can be renamed without effect, but the Action text must stay exactly as the
        ''' service expects. The fault Action likewise ends in CISM2QBCISMExceptionFault. Each page
        ''' is its own request, so BlockSize sets how large a reply can get. A reply over the client
        ''' binding's MaxReceivedMessageSize fails as a communication exception, not as a
        ''' RALRIRENException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromC"& _ 
            "ISM2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromC"& _ 
            "ISM2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromC"& _ 
            "ISM2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)
        
        ''' <summary>
        ''' This returns the same CustomerChangesFromSP item type as GetCustomerAddsFromRALRIREN2QB.
        ''' Code receiving the items cannot tell adds from changes by their type, only by which
        ''' operation produced them. Here the Action uses the RALRIREN2QB spelling, joined from
        ''' "GetCustomerChangesFrom" and "RALRIREN2QB", while the fault Action ends in
        ''' RALRIREN2QBCISMExceptionFault. DataContractSerializer keeps a null list apart from an
        ''' empty one, so a Nothing returned by the service arrives as Nothing. Loops over the
        ''' result need to handle that case as well as an empty list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFrom"& _ 
            "RALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFrom"& _ 
            "RALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFrom"& _ 
            "RALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)
        
        ''' <summary>
        ''' The status list here is typed CustomerInfoUpdateStatusFromQB. The contact, note and
        ''' payment status calls use the shared UpdateStatusFromQB instead. List(Of T) is invariant,
        ''' so a list built for those calls does not compile here, and no conversion bridges the
        ''' two. In the status calls, SyncID comes before the list. In the QB2RALRIREN uploads it
        ''' comes last. Positional calls must follow each signature as declared. The Action joins
        ''' "UpdateStatusForCusto" and "merChangesFromRALRIREN2QB".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Contact adds come back as CustomerContactChangesFromSP, the same item type as contact
        ''' changes. The Action joins "GetCustomerContactA" and "ddsFromRALRIREN2QB". The contract
        ''' has no status operation named for adds. The only contact status call is
        ''' UpdateStatusForCustomerContactChangesFromRALRIREN2QB. PageNumber, BlockSize and SyncID
        ''' are passed as given, because the contract puts no range on them. What a zero, negative
        ''' or past-the-end page returns is decided by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactA"& _ 
            "ddsFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactA"& _ 
            "ddsFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactA"& _ 
            "ddsFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' The Action joins "GetCustomerContactC" and "hangesFromRALRIREN2QB", with the split
        ''' falling inside the word Changes. Every page request re-sends all four credentials and
        ''' the SyncID, since each call is a separate request/reply exchange. The caller waits on
        ''' each page until the reply arrives or the binding's SendTimeout expires. Paging through a
        ''' large table costs one round trip per page, and the contract offers no batch form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactC"& _ 
            "hangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactC"& _ 
            "hangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerContactC"& _ 
            "hangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' This takes the shared UpdateStatusFromQB type, which is also accepted by the note and
        ''' payment status operations. The compiler cannot stop a note status list from being sent
        ''' here. Only the choice of operation tells the service which table the statuses belong to.
        ''' The Action joins "UpdateStatusForCusto" and "merContactChangesFromRALRIREN2QB" into
        ''' ...UpdateStatusForCustomerContactChangesFromRALRIREN2QB. The parameter name
        ''' ListOfUpdateStatusFromQB is the request element name, so it has to stay as written.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merContactChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merContactChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merContactChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Notes fetched here travel from the service to the desktop side. Notes going the other
        ''' way use UpdateCustomerNotesFromQB2RALRIREN or the cns list of
        ''' UpdateCustomersFromQB2RALRIREN. The Action joins "GetCustomerNoteAdds" and
        ''' "FromRALRIREN2QB", and the fault Action ends in FromRALRIREN2QBCISMExceptionFault. As
        ''' with the other paged Get operations, PageNumber and BlockSize are Integers and SyncID is
        ''' a Long. Mixing these up in a positional call compiles only when the value fits the
        ''' declared type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAdds"& _ 
            "FromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAdds"& _ 
            "FromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAdds"& _ 
            "FromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' This has the same signature and return type as GetCustomerNoteAddsFromRALRIREN2QB. The
        ''' operation name is the only thing that separates adds from changes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChange"& _ 
            "sFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChange"& _ 
            "sFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChange"& _ 
            "sFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' This is the only note status operation in the contract, although notes can be fetched
        ''' through two Get operations. Its item type is the shared UpdateStatusFromQB. The Action
        ''' joins "UpdateStatusForCusto" and "merNoteChangesFromRALRIREN2QB". The split lands inside
        ''' the word Customer in the same place as the contact and customer status calls, so the
        ''' three strings differ only after that point. The returned String is the whole non-fault
        ''' reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merNoteChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merNoteChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForCusto"& _ 
            "merNoteChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' All five lists and the SyncID go in a single request message. Their combined serialized
        ''' size is what the binding's message size limits apply to. Notes can be sent here through
        ''' cns as well as through UpdateCustomerNotesFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQ"& _ 
            "B2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQ"& _ 
            "B2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQ"& _ 
            "B2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB), ByVal ccs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactFromQB), ByVal stas As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB), ByVal ccfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB), ByVal cns As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The request Action ends in ...UpdateCustomerNotesFromQB2RALRIREN. The fault Action joins
        ''' "UpdateCustomerNotes" and "FromQB2CISMCISMExceptionFault", so the two spell the target
        ''' differently. Each string is matched exactly as written, so each is kept in its own form.
        ''' The whole custnotes list travels in one request message. Its size counts against the
        ''' message limits of the receiving side, and a message over those limits is rejected before
        ''' the operation runs.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotes"& _ 
            "FromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotes"& _ 
            "FromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotes"& _ 
            "FromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerNotesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custnotes As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The list parameter is named incoming. The job type, payment term, sales rep, ship method
        ''' and both deleted-item uploads use the same name. Because WCF uses the parameter name as
        ''' the request element name, renaming it for clarity on the client alone would change what
        ''' the service receives. The Action joins "UpdateCustomerTypes" and "FromQB2RALRIREN", and
        ''' the fault Action ends in FromQB2CISMCISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypes"& _ 
            "FromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypes"& _ 
            "FromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypes"& _ 
            "FromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Items, item custom fields (icfs) and item lines (ils) go together in one request, with
        ''' SyncID last. Each list has its own item type, so swapping two lists in a call fails to
        ''' compile. Passing Nothing for one list still compiles. DataContractSerializer sends
        ''' Nothing and an empty list differently, so the service can see which one was sent. The
        ''' Action joins "UpdateItemsFromQB2" and "RALRIREN".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2"& _ 
            "RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2"& _ 
            "RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2"& _ 
            "CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateItemsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal items As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB), ByVal icfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB), ByVal ils As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemLineFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The Action joins "UpdateInventorySite" and "sFromQB2RALRIREN", with the split inside the
        ''' word Sites. A change that dropped or doubled the s at the join would give an action the
        ''' service does not dispatch. This call carries InventorySiteFromQB items, which is a
        ''' different type from the ItemSiteFromQB list sent by UpdateItemSitesFromQB2RALRIREN.
        ''' Neither list can be passed to the other operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateInventorySite"& _ 
            "sFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateInventorySite"& _ 
            "sFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateInventorySite"& _ 
            "sFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateInventorySitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal sites As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.InventorySiteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Item sites use their own ItemSiteFromQB type and their own call, apart from
        ''' UpdateInventorySitesFromQB2RALRIREN. The Action joins "UpdateItemSitesFro" and
        ''' "mQB2RALRIREN", so the split falls inside the word From. The fault Action follows the
        ''' same join and ends in FromQB2CISMCISMExceptionFault. As with the other single-list
        ''' uploads, only the list and SyncID follow the four credential parameters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFro"& _ 
            "mQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFro"& _ 
            "mQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFro"& _ 
            "mQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateItemSitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal itemsites As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemSiteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The Action joins "UpdateJobTypesFromQ" and "B2RALRIREN", splitting QB across the two
        ''' pieces. That makes the boundary easy to misread when editing. The shape matches the
        ''' other single-list uploads: four credentials, a list named incoming, then SyncID, with a
        ''' String reply. The call is request/reply, so the caller is held until the service answers
        ''' or the binding times out.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQ"& _ 
            "B2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQ"& _ 
            "B2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQ"& _ 
            "B2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateJobTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.JobTypeFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Payments have a changes operation but no separate adds operation in this contract.
        ''' Status for fetched payments goes back through UpdateStatusForPaymentChangesFromRALRIREN2QB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromC"& _ 
            "ISM2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromC"& _ 
            "ISM2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromC"& _ 
            "ISM2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP)
        
        ''' <summary>
        ''' The status list uses the shared UpdateStatusFromQB type and the same
        ''' ListOfUpdateStatusFromQB element name as the contact and note status calls. Only the
        ''' operation tells the service that these statuses are for payments. The Action joins
        ''' "UpdateStatusForPayme" and "ntChangesFromRALRIREN2QB" into
        ''' ...UpdateStatusForPaymentChangesFromRALRIREN2QB. The fault Action ends in
        ''' RALRIREN2QBCISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForPayme"& _ 
            "ntChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForPayme"& _ 
            "ntChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForPayme"& _ 
            "ntChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' The Action joins "UpdatePaymentTermsF" and "romQB2RALRIREN", splitting the word From.
        ''' Payment terms go up as PaymentTermFromQB items in a list named incoming. The list is
        ''' serialized whole into a single request, and there is no paging parameter on the upload
        ''' side. The caller decides how many items go in one call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsF"& _ 
            "romQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsF"& _ 
            "romQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsF"& _ 
            "romQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePaymentTermsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Two lists travel together: price levels in incomingPL and per-item price entries in
        ''' incomingPLPI. Both are Lists with different item types, so the compiler catches them
        ''' being passed in the wrong order. Both parameter names are request element names and must
        ''' stay as written. The Action joins "UpdatePriceLevelsFr" and "omQB2RALRIREN".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFr"& _ 
            "omQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFr"& _ 
            "omQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFr"& _ 
            "omQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePriceLevelsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingPL As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB), ByVal incomingPLPI As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Purchase orders go up as four lists: headers, header custom fields, lines and line
        ''' custom fields. The sales transaction and sales order uploads share this four-list shape
        ''' and these parameter names. Each operation takes its own item types, so a purchase order
        ''' list cannot be sent through a sales call. All four lists share one message, and their
        ''' combined serialized size is what the message limits apply to. The Action joins
        ''' "UpdatePurchaseOrder" and "sFromQB2RALRIREN".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrder"& _ 
            "sFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrder"& _ 
            "sFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrder"& _ 
            "sFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePurchaseOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB), ByVal headercfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB), ByVal lines As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineFromQB), ByVal linecfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The Action joins "UpdateSalesRepsFrom" and "QB2RALRIREN", and the fault Action joins to
        ''' ...UpdateSalesRepsFromQB2CISMCISMExceptionFault. Sales reps go up as SalesRepFromQB
        ''' items in the incoming list, followed by SyncID. Like every upload here, the reply is a
        ''' single String. A failure on the service side that it reports as a fault arrives as
        ''' FaultException(Of RALRIRENException) rather than as a return value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFrom"& _ 
            "QB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFrom"& _ 
            "QB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFrom"& _ 
            "QB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesRepsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' The Action joins "UpdateShipMethodsFr" and "omQB2RALRIREN", splitting From in the same
        ''' way as the price level and payment term calls. Ship methods are sent as ShipMethodFromQB
        ''' items in one list named incoming, then SyncID. The operation has the same request/reply
        ''' behaviour and String result as the other single-list uploads.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFr"& _ 
            "omQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFr"& _ 
            "omQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFr"& _ 
            "omQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateShipMethodsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Results are paged like the other Get...FromRALRIREN2QB operations. They are acknowledged
        ''' through UpdateStatusForSalesTransactionChangesFromRALRIREN2QB, which takes its own
        ''' SalesTransactionUpdateStatusFromQB type, not the shared UpdateStatusFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesTransactionC"& _ 
            "hangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesTransactionC"& _ 
            "hangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesTransactionC"& _ 
            "hangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)
        
        ''' <summary>
        ''' The list parameter here is named ListOfSalesTransactionUpdateStatusFromQB, not the
        ''' ListOfUpdateStatusFromQB used by the shared status calls. That name is the request
        ''' element name, so it has to match the service and cannot be renamed to line up with the
        ''' others. The Action joins "UpdateStatusForSales" and "TransactionChangesFromRALRIREN2QB".
        ''' As in all status calls, SyncID comes before the list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "TransactionChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "TransactionChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "TransactionChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesTransactionUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Sales transactions are sent as headers, header custom fields, lines and line custom
        ''' fields in one request, with SyncID last. The Action joins "UpdateSalesTransact" and
        ''' "ionsFromQB2RALRIREN", and the fault Action ends in FromQB2CISMCISMExceptionFault. The
        ''' four lists are serialized together, so a large batch makes one large message. The caller
        ''' waits on it until the reply comes or the binding's SendTimeout expires.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesTransact"& _ 
            "ionsFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesTransact"& _ 
            "ionsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesTransact"& _ 
            "ionsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB), ByVal headercfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB), ByVal lines As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB), ByVal linecfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Linked transactions go in their own call, apart from UpdateSalesTransactionsFromQB2RALRIREN.
        ''' Sending transactions does not carry their links, and the caller must make both calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTr"& _ 
            "ansFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTr"& _ 
            "ansFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTr"& _ 
            "ansFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesLinkedTransFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal linkedtrans As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Sales orders, like payments and sales transactions, have only a changes operation in
        ''' this contract, with no separate adds operation. Results come back as
        ''' SalesOrderTableChangesFromSP items, one page per request. The Action joins
        ''' "GetSalesOrderChange" and "sFromRALRIREN2QB", splitting the word Changes. A reply larger
        ''' than the client's MaxReceivedMessageSize fails as a communication exception, so
        ''' BlockSize has to stay within what that limit allows.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesOrderChange"& _ 
            "sFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesOrderChange"& _ 
            "sFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/GetSalesOrderChange"& _ 
            "sFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)
        
        ''' <summary>
        ''' The status list uses its own SalesOrderUpdateStatusFromQB type under the element name
        ''' ListOfSalesOrderUpdateStatusFromQB. Because of that, neither the shared
        ''' UpdateStatusFromQB lists nor the sales transaction status lists compile here. The Action
        ''' joins "UpdateStatusForSales" and "OrderChangesFromRALRIREN2QB". This differs from the
        ''' sales transaction status Action only after the word Sales, so an edit at the join can
        ''' silently turn one into the other.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "OrderChangesFromRALRIREN2QB", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "OrderChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateStatusForSales"& _ 
            "OrderChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesOrderUpdateStatusFromQB As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Orders sent from the desktop side use this call. Orders coming back from the service use
        ''' GetSalesOrderChangesFromRALRIREN2QB, whose results are then acknowledged through
        ''' UpdateStatusForSalesOrderChangesFromRALRIREN2QB with the same SyncID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFr"& _ 
            "omQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFr"& _ 
            "omQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFr"& _ 
            "omQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB), ByVal headercfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldFromQB), ByVal lines As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineFromQB), ByVal linecfs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Build assemblies are sent as two lists, headers and lines. Unlike the purchase order,
        ''' sales transaction and sales order uploads, there are no custom field lists. The Action
        ''' joins "UpdateBuildAssemblie" and "sFromQB2RALRIREN", with the split inside Assemblies.
        ''' The parameter names headers and lines match those in the four-list uploads, but the item
        ''' types here are BuildAssemblyHeaderFromQB and BuildAssemblyLineFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateBuildAssemblie"& _ 
            "sFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateBuildAssemblie"& _ 
            "sFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateBuildAssemblie"& _ 
            "sFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateBuildAssembliesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB), ByVal lines As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyLineFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Unit-of-measure sets and their units go together: incomingUOMSs holds UOMSetFromQB items
        ''' and incomingUOMUs holds UOMUnitFromQB items. The Action joins "UpdateUOMSetsFromQB" and
        ''' "2RALRIREN", putting the split between QB and 2. The fault Action joins
        ''' "UpdateUOMSetsFromQB" and "2CISMCISMExceptionFault" in the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB"& _ 
            "2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB"& _ 
            "2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB"& _ 
            "2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateUOMSetsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingUOMSs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMSetFromQB), ByVal incomingUOMUs As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMUnitFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' This returns List(Of String) instead of the single String the other uploads return.
        ''' DataContractSerializer keeps null apart from empty, so the result can arrive as Nothing,
        ''' and callers need to test for that before iterating. Nothing in the contract ties the
        ''' length of the returned list to the number of items in incoming. The Action joins
        ''' "UpdateDeletedRecord" and "sFromQB2RALRIREN".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecord"& _ 
            "sFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecord"& _ 
            "sFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecord"& _ 
            "sFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateDeletedRecordsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of String)
        
        ''' <summary>
        ''' This takes the same DeletedRecordFromQB item type as UpdateDeletedRecordsFromQB2RALRIREN.
        ''' Records and transactions are told apart only by which operation is called, so sending a
        ''' list to the wrong one compiles without error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransa"& _ 
            "ctionsFromQB2RALRIREN", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransa"& _ 
            "ctionsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransa"& _ 
            "ctionsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateDeletedTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As Global.System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As Global.System.Collections.Generic.List(Of String)
        
        ''' <summary>
        ''' Like GetRALRIRENServerCurrentDateTime, this sends no credentials. The Action is on one
        ''' line, and the ReplyAction joins "CheckDbConnectionRespo" and "nse". The fault Action
        ''' joins "CheckDbConnectionRALRIRENExce" and "ptionFault". If the service cannot be
        ''' reached, the WCF client raises a CommunicationException or TimeoutException before any
        ''' string comes back. A caller using this as a health check therefore catches those as well
        ''' as the typed RALRIRENException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/CheckDbConnection", ReplyAction:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/CheckDbConnectionRespo"& _ 
            "nse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.ledgerbridge.example/2015/06/ICISM_V0001_001_QB/CheckDbConnectionRALRIRENExce"& _ 
            "ptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function CheckDbConnection() As String
    End Interface
    
End Namespace
