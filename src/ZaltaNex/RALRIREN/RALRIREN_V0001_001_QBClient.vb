' Wraps a remote sync service contract as a WCF client so that calling code can invoke each
' service operation as an ordinary method. Every operation method passes its arguments unchanged
' and in the same order to MyBase.Channel, which ClientBase creates and opens on first use, and
' returns whatever the service replies. Nothing is cached, validated or retried here. Every
' operation except GetRALRIRENServerCurrentDateTime and CheckDbConnection takes a company ID and
' password plus a software partner ID and password, so the client keeps no login state between
' calls. The operations fall into three groups: paged reads of pending changes, status reports on
' those changes, and uploads of lists under a SyncID. Callers decide the order in which these are
' used.
Option Strict On
Option Explicit On

Imports System.Collections.Generic

Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The debugger attribute makes a debugger step over these wrappers, so a breakpoint inside
    ''' them is skipped during step-into. An instance owns one channel. Once a call faults that
    ''' channel, later calls on the same instance fail, and a new instance must be created. Because
    ''' the class inherits ClientBase, it is disposable, and closing it closes the channel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class RALRIREN_V0001_001_QBClient
        Inherits System.ServiceModel.ClientBase(Of ZaltaNex.RALRIREN.ICISM_V0001_001_QB)
        Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB
        
        ''' <summary>
        ''' With no arguments, ClientBase looks up the client endpoint configured for this contract
        ''' in the application configuration. It fails if the configuration has no such endpoint or
        ''' has more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the client endpoint whose name attribute in the configuration matches
        ''' endpointConfigurationName. Use this when the configuration holds several endpoints for
        ''' the same contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviours from the named configuration entry but sends calls to
        ''' remoteAddress instead of the configured address. The string must form a valid absolute
        ''' URI, or construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, except that the caller builds the EndpointAddress and can
        ''' therefore attach headers or an identity to it.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all, because the binding and address are both supplied in
        ''' code. Any timeouts or message size limits must therefore be set on the binding before it
        ''' is passed in.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Returns the company settings object as the service sends it. pResetVariables is
        ''' forwarded as given, and this client attaches no meaning to it.
        ''' </summary>
        Public Function GetCompanySettingsForQBClient(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal pResetVariables As Boolean) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCompanySettingsForQBClient
            Return MyBase.Channel.GetCompanySettingsForQBClient(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, pResetVariables)
        End Function
        
        ''' <summary>
        ''' ChangeWhat and TimeOut travel as a plain string and integer. Any misspelt ChangeWhat
        ''' value or out-of-range timeout reaches the service unchecked, and only the Boolean reply
        ''' shows the outcome.
        ''' </summary>
        Public Function UpdateSyncPersistentTimeout(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ChangeWhat As String, ByVal TimeOut As Integer) As Boolean Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSyncPersistentTimeout
            Return MyBase.Channel.UpdateSyncPersistentTimeout(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, ChangeWhat, TimeOut)
        End Function
        
        ''' <summary>
        ''' The Long returned is whatever the service sends back. The client does not compare it
        ''' with the SyncID passed in, so callers who reuse it must keep track of it themselves.
        ''' </summary>
        Public Function UpdateSyncStatus(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal TableName As String, ByVal SyncType As String, ByVal SyncStatus As String, ByVal SyncMessage As String) As Long Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSyncStatus
            Return MyBase.Channel.UpdateSyncStatus(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, SyncID, TableName, SyncType, SyncStatus, SyncMessage)
        End Function
        
        ''' <summary>
        ''' The parameters carry a p prefix, but they sit in the same slots as the credential
        ''' parameters of the other operations; forwarding is by position, so only the order
        ''' matters. pTable is sent as given without checking it against any list of table names.
        ''' </summary>
        Public Function RestartSync(ByVal pRALRIRENCompanyID As Integer, ByVal pCISMPW As String, ByVal pSoftwarePartnerID As Integer, ByVal pSPPW As String, ByVal pTable As String) As Boolean Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.RestartSync
            Return MyBase.Channel.RestartSync(pRALRIRENCompanyID, pCISMPW, pSoftwarePartnerID, pSPPW, pTable)
        End Function
        
        ''' <summary>
        ''' TableName is passed through unchanged, so it must match the name the service uses for
        ''' that table.
        ''' </summary>
        Public Function GetLastSuccessfulSyncStartDateTime(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TableName As String) As Date Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetLastSuccessfulSyncStartDateTime
            ' The date is deserialized from the service reply. Comparing it with
            ' GetRALRIRENServerCurrentDateTime keeps both values on the same source rather than mixing
            ' in the local clock.
            Return MyBase.Channel.GetLastSuccessfulSyncStartDateTime(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, TableName)
        End Function
        
        ''' <summary>
        ''' One of only two operations that take no credentials, so it can be called before any
        ''' company or partner password is known.
        ''' </summary>
        Public Function GetRALRIRENServerCurrentDateTime() As Date Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetRALRIRENServerCurrentDateTime
            Return MyBase.Channel.GetRALRIRENServerCurrentDateTime
        End Function
        
        ''' <summary>
        ''' PageNumber and BlockSize are sent as they are, and the client keeps no paging state.
        ''' Walking through all pending adds means calling repeatedly with a changing PageNumber,
        ''' and each call is a separate round trip carrying the same credentials and SyncID.
        ''' </summary>
        Public Function GetCustomerAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Returns the same element type as GetCustomerAddsFromRALRIREN2QB. Whether rows are adds
        ''' or changes depends only on which operation is called, so mixing up the two methods still
        ''' type-checks.
        ''' </summary>
        Public Function GetCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' The status list here uses CustomerInfoUpdateStatusFromQB. The contact, note and payment
        ''' status calls use UpdateStatusFromQB instead, so status objects cannot be shared between
        ''' customer and contact reports.
        ''' </summary>
        Public Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoUpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForCustomerChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Paged in the same way as the customer reads, with PageNumber and BlockSize forwarded
        ''' unchanged and SyncID tying the read to a sync run.
        ''' </summary>
        Public Function GetCustomerContactAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerContactAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerContactAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Shares its element type with the contact adds read, so only the choice of operation
        ''' separates adds from changes.
        ''' </summary>
        Public Function GetCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerContactChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerContactChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports results for contact rows using the shared UpdateStatusFromQB type. Only the
        ''' operation name tells the service which kind of row the statuses belong to.
        ''' </summary>
        Public Function UpdateStatusForCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForCustomerContactChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerContactChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Paged note read with the same PageNumber, BlockSize and SyncID arguments as the other
        ''' reads.
        ''' </summary>
        Public Function GetCustomerNoteAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerNoteAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerNoteAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Returns CustomerNoteChangesFromSP, the same element type as the note adds read.
        ''' </summary>
        Public Function GetCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetCustomerNoteChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerNoteChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Takes UpdateStatusFromQB, the same element type as the contact and payment status calls,
        ''' so a list built for one of these operations would compile if passed to another.
        ''' </summary>
        Public Function UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForCustomerNoteChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Sends customers together with their contacts, ship-to addresses, custom fields and notes
        ''' as five lists in one message. Any link between rows in different lists comes from fields
        ''' inside those types, and nothing here checks that such links match. An oversized message
        ''' is limited by the binding quotas set through the constructors.
        ''' </summary>
        Public Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB), ByVal ccs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactFromQB), ByVal stas As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB), ByVal ccfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB), ByVal cns As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateCustomersFromQB2RALRIREN
            Return MyBase.Channel.UpdateCustomersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custs, ccs, stas, ccfs, cns, SyncID)
        End Function
        
        ''' <summary>
        ''' Notes can also go with UpdateCustomersFromQB2RALRIREN. This call sends notes on their own
        ''' under the given SyncID.
        ''' </summary>
        Public Function UpdateCustomerNotesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custnotes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateCustomerNotesFromQB2RALRIREN
            Return MyBase.Channel.UpdateCustomerNotesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custnotes, SyncID)
        End Function
        
        ''' <summary>
        ''' A single list of customer types is sent under the SyncID, and a single string comes back
        ''' for the caller to interpret.
        ''' </summary>
        Public Function UpdateCustomerTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateCustomerTypesFromQB2RALRIREN
            Return MyBase.Channel.UpdateCustomerTypesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Items, their custom fields and item lines travel in one call. That makes this call's
        ''' message size depend on all three lists together.
        ''' </summary>
        Public Function UpdateItemsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal items As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB), ByVal icfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB), ByVal ils As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemLineFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateItemsFromQB2RALRIREN
            Return MyBase.Channel.UpdateItemsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, items, icfs, ils, SyncID)
        End Function
        
        ''' <summary>
        ''' Sends inventory sites as one list. The reply string is returned without inspection.
        ''' </summary>
        Public Function UpdateInventorySitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal sites As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.InventorySiteFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateInventorySitesFromQB2RALRIREN
            Return MyBase.Channel.UpdateInventorySitesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, sites, SyncID)
        End Function
        
        ''' <summary>
        ''' Item-site rows are sent by themselves. Any ordering relative to
        ''' UpdateInventorySitesFromQB2RALRIREN or UpdateItemsFromQB2RALRIREN is up to the caller,
        ''' because this client enforces none.
        ''' </summary>
        Public Function UpdateItemSitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal itemsites As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemSiteFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateItemSitesFromQB2RALRIREN
            Return MyBase.Channel.UpdateItemSitesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, itemsites, SyncID)
        End Function
        
        ''' <summary>
        ''' Same shape as the other single-list uploads: credentials, one list, then the SyncID.
        ''' </summary>
        Public Function UpdateJobTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.JobTypeFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateJobTypesFromQB2RALRIREN
            Return MyBase.Channel.UpdateJobTypesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' The payment read follows the same paged pattern as the customer reads.
        ''' UpdateStatusForPaymentChangesFromRALRIREN2QB is the matching status call.
        ''' </summary>
        Public Function GetPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetPaymentChangesFromRALRIREN2QB
            Return MyBase.Channel.GetPaymentChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Uses the shared UpdateStatusFromQB element type, as the contact and note status calls
        ''' do.
        ''' </summary>
        Public Function UpdateStatusForPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForPaymentChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForPaymentChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Sends payment terms as one list under the SyncID.
        ''' </summary>
        Public Function UpdatePaymentTermsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdatePaymentTermsFromQB2RALRIREN
            Return MyBase.Channel.UpdatePaymentTermsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Price levels and per-item price entries go in one message as two lists. Matching entries
        ''' to levels depends on fields within the types, not on anything in this call.
        ''' </summary>
        Public Function UpdatePriceLevelsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingPL As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB), ByVal incomingPLPI As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdatePriceLevelsFromQB2RALRIREN
            Return MyBase.Channel.UpdatePriceLevelsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incomingPL, incomingPLPI, SyncID)
        End Function
        
        ''' <summary>
        ''' Headers, header custom fields, lines and line custom fields are sent together. The reply
        ''' is a single string for the whole batch rather than a result per row.
        ''' </summary>
        Public Function UpdatePurchaseOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdatePurchaseOrdersFromQB2RALRIREN
            Return MyBase.Channel.UpdatePurchaseOrdersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Single-list upload of sales reps. The reply string is passed back unchanged.
        ''' </summary>
        Public Function UpdateSalesRepsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSalesRepsFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesRepsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Single-list upload of ship methods with the usual credentials and SyncID.
        ''' </summary>
        Public Function UpdateShipMethodsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateShipMethodsFromQB2RALRIREN
            Return MyBase.Channel.UpdateShipMethodsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Paged read of sales transaction changes. Its element type,
        ''' SalesTransactionTableChangesFromSP, differs from the customer read types, so results
        ''' from the two reads cannot be mixed.
        ''' </summary>
        Public Function GetSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetSalesTransactionChangesFromRALRIREN2QB
            Return MyBase.Channel.GetSalesTransactionChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports with SalesTransactionUpdateStatusFromQB, a type used by no other status call
        ''' here.
        ''' </summary>
        Public Function UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesTransactionUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionUpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfSalesTransactionUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Same four-list layout as UpdatePurchaseOrdersFromQB2RALRIREN, but with sales transaction
        ''' types. The two calls are distinct operations, and their list types do not interchange.
        ''' </summary>
        Public Function UpdateSalesTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSalesTransactionsFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesTransactionsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Linked transactions are sent separately from the transaction upload, as their own list
        ''' under the SyncID.
        ''' </summary>
        Public Function UpdateSalesLinkedTransFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal linkedtrans As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSalesLinkedTransFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesLinkedTransFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, linkedtrans, SyncID)
        End Function
        
        ''' <summary>
        ''' Paged read of sales order changes, built like the sales transaction read but with its
        ''' own element type.
        ''' </summary>
        Public Function GetSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.GetSalesOrderChangesFromRALRIREN2QB
            Return MyBase.Channel.GetSalesOrderChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports with SalesOrderUpdateStatusFromQB, which again is specific to this operation.
        ''' </summary>
        Public Function UpdateStatusForSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesOrderUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderUpdateStatusFromQB)) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateStatusForSalesOrderChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForSalesOrderChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfSalesOrderUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Sends sales orders as headers, header custom fields, lines and line custom fields in one
        ''' message, like the other header-and-line uploads.
        ''' </summary>
        Public Function UpdateSalesOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateSalesOrdersFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesOrdersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Build assemblies travel as only two lists, headers and lines, with no custom field
        ''' lists.
        ''' </summary>
        Public Function UpdateBuildAssembliesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyLineFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateBuildAssembliesFromQB2RALRIREN
            Return MyBase.Channel.UpdateBuildAssembliesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, lines, SyncID)
        End Function
        
        ''' <summary>
        ''' UOM sets and their units are sent together, in the same two-list pattern as the price
        ''' level upload.
        ''' </summary>
        Public Function UpdateUOMSetsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingUOMSs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMSetFromQB), ByVal incomingUOMUs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMUnitFromQB), ByVal SyncID As Long) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateUOMSetsFromQB2RALRIREN
            Return MyBase.Channel.UpdateUOMSetsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incomingUOMSs, incomingUOMUs, SyncID)
        End Function
        
        ''' <summary>
        ''' Unlike the other uploads, which return a single string, this operation returns a list of
        ''' strings. Callers must handle a collection reply here.
        ''' </summary>
        Public Function UpdateDeletedRecordsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateDeletedRecordsFromQB2RALRIREN
            Return MyBase.Channel.UpdateDeletedRecordsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' This has the same signature and element type as UpdateDeletedRecordsFromQB2RALRIREN, but it
        ''' is a separate operation. Sending the list to the wrong one compiles without complaint.
        ''' </summary>
        Public Function UpdateDeletedTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.UpdateDeletedTransactionsFromQB2RALRIREN
            Return MyBase.Channel.UpdateDeletedTransactionsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Takes no credentials and returns the service's string as is. A failure to reach the
        ''' service at all surfaces as a WCF exception, not as a returned string.
        ''' </summary>
        Public Function CheckDbConnection() As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QB.CheckDbConnection
            Return MyBase.Channel.CheckDbConnection
        End Function
    End Class
End Namespace
