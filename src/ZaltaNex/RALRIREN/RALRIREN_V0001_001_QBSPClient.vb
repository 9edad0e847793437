' Wraps the ICISM_V0001_001_QBSP contract in a client whose methods each pass their arguments, in
' the order received, to the WCF channel kept by ClientBase and return its result, so no paging,
' filtering, credential or sync-order rule is checked here. The constructors choose where that
' channel points: configuration, a named endpoint, an overriding address, or a binding built in
' code. The class declares no fields, so most calls resend a company ID and password plus a
' software partner ID and password. The members fall into four groups: RALRIREN-to-partner read
' feeds, partner pushes with ID lookups, QB-side calls tied to a Long SyncID, and String-only Xml
' and Json variants.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these one-line members instead of into
    ''' them, so stepping into a call from calling code carries on past this class. GeneratedCode
    ''' names System.ServiceModel as the tool the class is attributed to, which code-analysis tools
    ''' read to set the class apart from hand-written code.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RALRIREN_V0001_001_QBSPClient
        Inherits System.ServiceModel.ClientBase(Of ZaltaNex.RALRIREN.ICISM_V0001_001_QBSP)
        Implements ZaltaNex.RALRIREN.ICISM_V0001_001_QBSP
        
        ''' <summary>
        ''' Reads the single endpoint in the application configuration whose contract is
        ''' ICISM_V0001_001_QBSP. ClientBase throws InvalidOperationException when no such endpoint
        ''' exists or more than one does, so once a second endpoint for this contract is added,
        ''' callers must switch to the named-endpoint overload.
        ''' </summary>
        Public Sub New()
            ' The base constructor does the configuration lookup, so a missing or ambiguous
            ' endpoint shows up here at construction rather than at the first service call.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName must match the name attribute of a client endpoint element for
        ''' this contract; binding, address and behaviors all come from that element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Binding and behaviors come from the named configuration element while remoteAddress
        ''' replaces its address. The string is parsed as a URI when the EndpointAddress is built,
        ''' so malformed text fails here instead of on the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the String-address overload, but an EndpointAddress can also carry an identity
        ''' and address headers that a plain URI string cannot.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' No configuration is read, so timeouts and message-size quotas must already be set on the
        ''' binding object. Standard WCF bindings default MaxReceivedMessageSize to 65,536 bytes; a
        ''' page of records from the list calls below that exceeds it fails on receipt. For example,
        ''' 500 records at roughly 200 bytes each is about 100,000 bytes and would exceed that
        ''' default.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The second argument, named CompanyPW here and CISMPW in the data calls, fills the same
        ''' slot after the company ID. ResetVariables is forwarded as given; what resetting does is
        ''' decided by the service. GetCompanySettingsForQBClient has the same shape and return
        ''' type.
        ''' </summary>
        Public Function GetCompanySettings(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ResetVariables As Boolean) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.GetCompanySettings
            ' The first use of MyBase.Channel opens the client if Open was not called. If this
            ' call throws a CommunicationException or TimeoutException, the client can enter the
            ' Faulted state; later calls on the same instance then fail, and Close (including the
            ' one done by a Using block's Dispose) throws, so call Abort and create a new client.
            Return MyBase.Channel.GetCompanySettings(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, ResetVariables)
        End Function
        
        ''' <summary>
        ''' Looks the company up by UserName where GetCompanySettings uses the numeric company ID,
        ''' and takes no ResetVariables flag.
        ''' </summary>
        Public Function GetCompanySettingsByUserName(ByVal UserName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.GetCompanySettingsByUserName
            Return MyBase.Channel.GetCompanySettingsByUserName(UserName, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' No company ID goes in, since none exists before creation; the result is the same
        ''' RALRIRENCompanyInfo type the settings calls return. A timeout does not tell the caller
        ''' whether the server finished the create, so a blind retry may issue a second create
        ''' request.
        ''' </summary>
        Public Function CreateNewRALRIRENCompany(ByVal UserName As String, ByVal CompanyName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.CreateNewRALRIRENCompany
            Return MyBase.Channel.CreateNewRALRIRENCompany(UserName, CompanyName, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' PageNumber and BlockSize are passed through without a loop here; to read a whole feed,
        ''' the caller calls again with the next PageNumber, and how pages are counted and the last
        ''' one marked is the service's rule. The four Date filters share one type, so Option Strict
        ''' cannot catch two of them swapped positionally. Date is a value type: assigning Nothing
        ''' gives Date.MinValue, which is sent as a real date.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerInfoFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerInfoFromRALRIREN2SP
            ' CustomerListID is a String and may be Nothing; the call forwards it as given, so
            ' whether Nothing means "all customers" is decided by the service.
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' CreatedDT and ModifiedDT fill the positions that the other list calls name CreatedInQBDT
        ''' and ModifiedInQBDT. Returns CustomerFromQB records, a different type from the
        ''' CustomerInfoFromQB list returned by GetCustomerInfoFromRALRIREN2SP.
        ''' </summary>
        Public Function GetCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedDT As Date, ByVal ModifiedDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerFromQB) Implements ICISM_V0001_001_QBSP.GetCustomersFromRALRIREN2SP
            ' Because every position lines up with GetCustomerInfoFromRALRIREN2SP, a caller can
            ' switch between the two with the same argument list; only the element type of the
            ' returned list changes.
            Return MyBase.Channel.GetCustomersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedDT, ModifiedDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' A single-record lookup: no paging or date filters, just the customer's list ID in and
        ''' one String out.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ICISM_V0001_001_QBSP.GetParentCustomerListIDFromRALRIREN2SP
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' The deleted feed replaces the four create/modify filters with one DeletedDT. It returns
        ''' CustomerFromQB, the same element type GetCustomersFromRALRIREN2SP uses, so both lists
        ''' can be handled by one routine.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of CustomerFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedCustomersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Sends partner-side customer changes into RALRIREN. The reply is a list of the same
        ''' CustomerChangesFromSP type as custs; read what the service sends back from that returned
        ''' list, not from the argument. GetCustomerAddsFromRALRIREN2QB and
        ''' GetCustomerChangesFromRALRIREN2QB hand out lists of this same type on the QB side.
        ''' </summary>
        Public Function UpdateCustomersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of CustomerChangesFromSP)) As System.Collections.Generic.List(Of CustomerChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdateCustomersFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomersFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custs)
        End Function
        
        ''' <summary>
        ''' Takes the Integer CCFSP_ID and returns a String ID, the same Integer-to-String lookup
        ''' shape used below for contacts, notes, payments, sales transactions and sales orders.
        ''' </summary>
        Public Function GetCustomerIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetCustomerIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Contact counterpart of UpdateCustomersFromSP2RALRIREN: a List(Of
        ''' CustomerContactChangesFromSP) goes in and a list of the same type comes back.
        ''' </summary>
        Public Function UpdateCustomerContactsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal contacts As System.Collections.Generic.List(Of CustomerContactChangesFromSP)) As System.Collections.Generic.List(Of CustomerContactChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdateCustomerContactsFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomerContactsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, contacts)
        End Function
        
        ''' <summary>
        ''' Resolves CCCFSP_ID to a String ID, pairing with UpdateCustomerContactsFromSP2RALRIREN as
        ''' the customer lookup pairs with the customer update.
        ''' </summary>
        Public Function GetCustomerContactIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCCFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetCustomerContactIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerContactIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CCCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Note counterpart of the partner-side customer update; the returned List(Of
        ''' CustomerNoteChangesFromSP) carries the service's reply.
        ''' </summary>
        Public Function UpdateCustomerNotesFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal notes As System.Collections.Generic.List(Of CustomerNoteChangesFromSP)) As System.Collections.Generic.List(Of CustomerNoteChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdateCustomerNotesFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomerNotesFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, notes)
        End Function
        
        ''' <summary>
        ''' Resolves CNCFSP_ID to a String ID; the Integer key and String result follow the other
        ''' FromSP2RALRIRENRecord lookups.
        ''' </summary>
        Public Function GetCustomerNoteIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CNCFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetCustomerNoteIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerNoteIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CNCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Uses the same eleven-argument filter shape as the customer feeds, including
        ''' CustomerListID, and returns ShipToAddressFromQB, the type UpdateCustomersFromQB2RALRIREN
        ''' accepts as its stas list.
        ''' </summary>
        Public Function GetShipToAddressesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ShipToAddressFromQB) Implements ICISM_V0001_001_QBSP.GetShipToAddressesFromRALRIREN2SP
            Return MyBase.Channel.GetShipToAddressesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Returns CustomerContactFromQB, the same element type as the ccs list passed to
        ''' UpdateCustomersFromQB2RALRIREN, so records read here and records pushed from the QB side
        ''' share one shape.
        ''' </summary>
        Public Function GetCustomerContactsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerContactFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerContactsFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerContactsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Returns CustomerCustomFieldFromQB, matching the ccfs list of
        ''' UpdateCustomersFromQB2RALRIREN; CustomerListID narrows the feed in the same argument
        ''' slot as the other customer feeds.
        ''' </summary>
        Public Function GetCustomerCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Has no list-ID argument: the feed is bounded only by the page and the four date filters.
        ''' CustomerTypeFromQB is also the element type UpdateCustomerTypesFromQB2RALRIREN takes.
        ''' </summary>
        Public Function GetCustomerTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of CustomerTypeFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerTypesFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerTypesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' Same ten-argument shape as the customer-type feed; JobTypeFromQB matches the incoming
        ''' list of UpdateJobTypesFromQB2RALRIREN.
        ''' </summary>
        Public Function GetJobTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of JobTypeFromQB) Implements ICISM_V0001_001_QBSP.GetJobTypesFromRALRIREN2SP
            Return MyBase.Channel.GetJobTypesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' After ItemListID come eleven Boolean Include flags (Inventory through Subtotal)
        ''' forwarded positionally. Because all eleven share one type, two swapped flags still
        ''' compile, so named arguments (IncludeService:=True) make a call's intent checkable by
        ''' eye. Which combinations the service honours is not decided here.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal IncludeInventory As Boolean, ByVal IncludeNonInventory As Boolean, ByVal IncludeService As Boolean, ByVal IncludeDiscount As Boolean, ByVal IncludeOtherCharge As Boolean, ByVal IncludeAssembly As Boolean, ByVal IncludeGroup As Boolean, ByVal IncludePayment As Boolean, ByVal IncludeSalesTaxItem As Boolean, ByVal IncludeSalesTaxGroup As Boolean, ByVal IncludeSubtotal As Boolean) As System.Collections.Generic.List(Of ItemInfoFromQB) Implements ICISM_V0001_001_QBSP.GetItemInfoFromRALRIREN2SP
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' The item kind is a free String Type here instead of the Boolean Include flags of
        ''' GetItemInfoFromRALRIREN2SP. Its value is not checked before sending.
        ''' </summary>
        Public Function GetItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal Type As String) As System.Collections.Generic.List(Of ItemFromQB) Implements ICISM_V0001_001_QBSP.GetItemsFromRALRIREN2SP
            ' Returns ItemFromQB, the element type shared with GetDeletedItemsFromRALRIREN2SP and
            ' with the items list UpdateItemsFromQB2RALRIREN takes, so all three can feed one
            ' item-handling routine.
            Return MyBase.Channel.GetItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, Type)
        End Function
        
        ''' <summary>
        ''' No list-ID filter; InventorySiteFromQB is also the sites type
        ''' UpdateInventorySitesFromQB2RALRIREN takes.
        ''' </summary>
        Public Function GetInventorySitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of InventorySiteFromQB) Implements ICISM_V0001_001_QBSP.GetInventorySitesFromRALRIREN2SP
            Return MyBase.Channel.GetInventorySitesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' Ten-argument feed with no list-ID filter; ItemSiteFromQB matches the itemsites list of
        ''' UpdateItemSitesFromQB2RALRIREN.
        ''' </summary>
        Public Function GetItemSitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ItemSiteFromQB) Implements ICISM_V0001_001_QBSP.GetItemSitesFromRALRIREN2SP
            Return MyBase.Channel.GetItemSitesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' ItemListID narrows the custom fields in the slot where the customer feeds take
        ''' CustomerListID; ItemCustomFieldFromQB matches the icfs list of
        ''' UpdateItemsFromQB2RALRIREN.
        ''' </summary>
        Public Function GetItemCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String) As System.Collections.Generic.List(Of ItemCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetItemCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetItemCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID)
        End Function
        
        ''' <summary>
        ''' Deleted-item feed: one DeletedDT instead of the four date filters, with results as
        ''' ItemFromQB like the live item list.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ItemFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedItemsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Partner-side payment changes go in as a List(Of PaymentChangesFromSP) and the service's
        ''' reply comes back as a list of that type. GetPaymentChangesFromRALRIREN2QB hands the same
        ''' type to the QB side.
        ''' </summary>
        Public Function UpdatePaymentsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of PaymentChangesFromSP)) As System.Collections.Generic.List(Of PaymentChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdatePaymentsFromSP2RALRIREN
            Return MyBase.Channel.UpdatePaymentsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Resolves PFSP_ID to the String payment ID after a push through
        ''' UpdatePaymentsFromSP2RALRIREN.
        ''' </summary>
        Public Function GetPaymentIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetPaymentIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetPaymentIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PFSP_ID)
        End Function
        
        ''' <summary>
        ''' PaymentTermListID narrows the feed; PaymentTermFromQB is shared with the deleted-terms
        ''' feed and with UpdatePaymentTermsFromQB2RALRIREN.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetPaymentTermsFromRALRIREN2SP
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Takes a single DeletedDT and returns PaymentTermFromQB, the same type as the live
        ''' payment-term feed.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPaymentTermsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Returns PriceLevelInfoFromQB, a different element type from the PriceLevelFromQB list of
        ''' GetPriceLevelsFromRALRIREN2SP, though both take identical arguments.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelInfoFromQB) Implements ICISM_V0001_001_QBSP.GetPriceLevelInfoFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Same arguments as GetPriceLevelInfoFromRALRIREN2SP; the result type PriceLevelFromQB
        ''' matches incomingPL in UpdatePriceLevelsFromQB2RALRIREN and the deleted-price-level feed.
        ''' </summary>
        Public Function GetPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelFromQB) Implements ICISM_V0001_001_QBSP.GetPriceLevelsFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Per-item price rows filtered by PriceLevelListID; PriceLevelPerItemFromQB is the type of
        ''' incomingPLPI in UpdatePriceLevelsFromQB2RALRIREN.
        ''' </summary>
        Public Function GetPriceLevelPerItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelPerItemFromQB) Implements ICISM_V0001_001_QBSP.GetPriceLevelPerItemsFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelPerItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Deleted price levels come back as PriceLevelFromQB, so they can be matched against
        ''' records from GetPriceLevelsFromRALRIREN2SP without conversion.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of PriceLevelFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPriceLevelsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' StartingOrderDate is Nullable(Of Date), unlike the four Date filters: Nothing here is
        ''' sent as no value, whereas Nothing assigned to a plain Date becomes Date.MinValue.
        ''' HeaderTxnID, a String, can narrow the result to one purchase order's header ID.
        ''' </summary>
        Public Function GetPurchaseOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of PurchaseOrderInfoFromQB) Implements ICISM_V0001_001_QBSP.GetPurchaseOrdersFromRALRIREN2SP
            Return MyBase.Channel.GetPurchaseOrdersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Names its single date DeletedInQBDT where the list-type deleted feeds say DeletedDT; the
        ''' position and Date type are the same. Results are headers only.
        ''' </summary>
        Public Function GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of PurchaseOrderHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPurchaseOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' UOMSetListID filters the feed; UOMInfoFromQB differs from the UOMSetFromQB type used by
        ''' the deleted feed and the QB-side update.
        ''' </summary>
        Public Function GetUOMInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal UOMSetListID As String) As System.Collections.Generic.List(Of UOMInfoFromQB) Implements ICISM_V0001_001_QBSP.GetUOMInfoFromRALRIREN2SP
            Return MyBase.Channel.GetUOMInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, UOMSetListID)
        End Function
        
        ''' <summary>
        ''' Returns UOMSetFromQB, the type of incomingUOMSs in UpdateUOMSetsFromQB2RALRIREN, even
        ''' though the live feed returns UOMInfoFromQB.
        ''' </summary>
        Public Function GetDeletedUOMsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of UOMSetFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedUOMsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedUOMsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' SalesRepListID narrows the feed; SalesRepFromQB is shared with the deleted feed and
        ''' UpdateSalesRepsFromQB2RALRIREN.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetSalesRepsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        ''' <summary>
        ''' Single DeletedDT, returning the same SalesRepFromQB type as the live sales-rep feed.
        ''' </summary>
        Public Function GetDeletedSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesRepsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' ShipMethodListID narrows the feed; ShipMethodFromQB is also what
        ''' UpdateShipMethodsFromQB2RALRIREN takes.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetShipMethodsFromRALRIREN2SP
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        ''' <summary>
        ''' Deleted ship methods as ShipMethodFromQB, with DeletedDT as the only filter.
        ''' </summary>
        Public Function GetDeletedShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedShipMethodsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Adds TxnType, a free String, between HeaderTxnID and a Nullable(Of Date)
        ''' StartingTransactionDate. Three trailing values of different types make a misplaced
        ''' argument a compile error, except HeaderTxnID and TxnType, which are both String and can
        ''' be swapped silently.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of SalesTransactionInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' Takes HeaderTxnID and TxnType like the transaction feed but no starting date;
        ''' SalesTransactionLinkedTransactionFromQB matches the linkedtrans list of
        ''' UpdateSalesLinkedTransFromQB2RALRIREN.
        ''' </summary>
        Public Function GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of SalesTransactionLinkedTransactionFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionLinkedTransactionsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType)
        End Function
        
        ''' <summary>
        ''' One of four part-feeds for sales transactions (headers, header custom fields, lines,
        ''' line custom fields) whose element types match the four lists
        ''' UpdateSalesTransactionsFromQB2RALRIREN takes. This one also accepts TxnType.
        ''' </summary>
        Public Function GetSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType)
        End Function
        
        ''' <summary>
        ''' Header custom fields filtered by HeaderTxnID; unlike the header feed there is no TxnType
        ''' argument.
        ''' </summary>
        Public Function GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Line records for the transaction named by HeaderTxnID, as SalesTransactionLineFromQB,
        ''' matching the lines list of the QB-side update.
        ''' </summary>
        Public Function GetSalesTransactionLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionLineFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionLinesFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLinesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Line custom fields; the eleven arguments match the header-custom-field feed, so the two
        ''' calls can share one set of filter values.
        ''' </summary>
        Public Function GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionLineCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionLineCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Deleted sales-transaction headers come back as SalesTransactionHeaderFromQB, the same
        ''' type as the live header feed, filtered by DeletedInQBDT alone.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesTransactionHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' A List(Of SalesTransactionTableChangesFromSP) goes in and a list of the same type comes
        ''' back. GetSalesTransactionChangesFromRALRIREN2QB hands that type to the QB side, whose
        ''' results then return through UpdateStatusForSalesTransactionChangesFromRALRIREN2QB.
        ''' </summary>
        Public Function UpdateSalesTransactionsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP)) As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdateSalesTransactionsFromSP2RALRIREN
            Return MyBase.Channel.UpdateSalesTransactionsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Resolves STHFSP_ID to the String transaction ID; the same Integer key also feeds the
        ''' four-value and canceled lookups below.
        ''' </summary>
        Public Function GetSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetSalesTransactionIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesTransactionIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' One call returns the four values named in the method, in a
        ''' ValueTupleOfstringstringstringstring. GetSalesTransactionIDFromSP2RALRIRENRecord above
        ''' returns the ID alone for the same STHFSP_ID.
        ''' </summary>
        Public Function GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As ValueTupleOfstringstringstringstring Implements ICISM_V0001_001_QBSP.GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord
            ' ValueTupleOfstringstringstringstring is a data type of this service contract rather
            ' than System.ValueTuple, so its members are whatever that type declares; a caller
            ' needing only the ID can use the shorter lookup instead.
            Return MyBase.Channel.GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Looks up by the same STHFSP_ID key as GetSalesTransactionIDFromSP2RALRIRENRecord but
        ''' returns the canceled transaction's ID.
        ''' </summary>
        Public Function GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetCanceledSalesTransactionIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Keyed by the String TxnID rather than the Integer STHFSP_ID, and carries StatusFromQB
        ''' and MessageFromQB, two adjacent Strings that compile just as well if swapped.
        ''' </summary>
        Public Function UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String Implements ICISM_V0001_001_QBSP.UpdateCanceledSalesTransactionFromSP2RALRIRENRecord
            Return MyBase.Channel.UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, TxnID, StatusFromQB, MessageFromQB)
        End Function
        
        ''' <summary>
        ''' Sales-order counterpart of GetPurchaseOrdersFromRALRIREN2SP: HeaderTxnID plus a
        ''' Nullable(Of Date) StartingOrderDate where Nothing means no value rather than
        ''' Date.MinValue.
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of SalesOrderInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrdersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' First of four sales-order part-feeds whose element types match the headers, headercfs,
        ''' lines and linecfs lists of UpdateSalesOrdersFromQB2RALRIREN. Unlike the
        ''' sales-transaction header feed it has no TxnType.
        ''' </summary>
        Public Function GetSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Header custom fields for the sales order named by HeaderTxnID.
        ''' </summary>
        Public Function GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderHeaderCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Order lines as SalesOrderLineFromQB, the type of the lines list in the QB-side
        ''' sales-order update.
        ''' </summary>
        Public Function GetSalesOrderLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderLineFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrderLinesFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderLinesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Line custom fields, with the same eleven arguments as the other sales-order part-feeds.
        ''' </summary>
        Public Function GetSalesOrderLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderLineCustomFieldFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrderLineCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderLineCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Deleted sales-order headers share SalesOrderHeaderFromQB with the live header feed.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' The reply list is of the same SalesOrderTableChangesFromSP type as changes; the QB side
        ''' reads that type through GetSalesOrderChangesFromRALRIREN2QB.
        ''' </summary>
        Public Function UpdateSalesOrdersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP)) As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP) Implements ICISM_V0001_001_QBSP.UpdateSalesOrdersFromSP2RALRIREN
            Return MyBase.Channel.UpdateSalesOrdersFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Resolves SOHFSP_ID to the String sales-order ID after a push through
        ''' UpdateSalesOrdersFromSP2RALRIREN.
        ''' </summary>
        Public Function GetSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetSalesOrderIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesOrderIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Same ValueTupleOfstringstringstringstring result as the sales-transaction version, keyed
        ''' by SOHFSP_ID.
        ''' </summary>
        Public Function GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As ValueTupleOfstringstringstringstring Implements ICISM_V0001_001_QBSP.GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Canceled-order lookup by the same SOHFSP_ID key as the plain ID lookup.
        ''' </summary>
        Public Function GetCanceledSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String Implements ICISM_V0001_001_QBSP.GetCanceledSalesOrderIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCanceledSalesOrderIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Keyed by the String TxnID; StatusFromQB and MessageFromQB are adjacent Strings, so
        ''' argument order at the call site is not checked by the compiler.
        ''' </summary>
        Public Function UpdateCanceledSalesOrderFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String Implements ICISM_V0001_001_QBSP.UpdateCanceledSalesOrderFromSP2RALRIRENRecord
            Return MyBase.Channel.UpdateCanceledSalesOrderFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, TxnID, StatusFromQB, MessageFromQB)
        End Function
        
        ''' <summary>
        ''' Nullable(Of Date) StartingBuildAssemblyDate follows HeaderTxnID as in the order feeds;
        ''' BuildAssemblyInfoFromQB differs from the header and line types that
        ''' UpdateBuildAssembliesFromQB2RALRIREN takes.
        ''' </summary>
        Public Function GetBuildAssembliesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingBuildAssemblyDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of BuildAssemblyInfoFromQB) Implements ICISM_V0001_001_QBSP.GetBuildAssembliesFromRALRIREN2SP
            Return MyBase.Channel.GetBuildAssembliesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingBuildAssemblyDate)
        End Function
        
        ''' <summary>
        ''' Deleted build-assembly headers as BuildAssemblyHeaderFromQB, the type of the headers
        ''' list in the QB-side build-assembly update.
        ''' </summary>
        Public Function GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of BuildAssemblyHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedBuildAssemblyHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Same argument order and return type as GetCompanySettings; only the flag's name differs
        ''' (pResetVariables). The two are separate service operations, so the service may answer
        ''' them differently.
        ''' </summary>
        Public Function GetCompanySettingsForQBClient(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal pResetVariables As Boolean) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.GetCompanySettingsForQBClient
            Return MyBase.Channel.GetCompanySettingsForQBClient(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, pResetVariables)
        End Function
        
        ''' <summary>
        ''' ChangeWhat is a free String choosing what to change and TimeOut an Integer whose unit is
        ''' not stated here; the Boolean result is the service's answer.
        ''' </summary>
        Public Function UpdateSyncPersistentTimeout(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ChangeWhat As String, ByVal TimeOut As Integer) As Boolean Implements ICISM_V0001_001_QBSP.UpdateSyncPersistentTimeout
            Return MyBase.Channel.UpdateSyncPersistentTimeout(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, ChangeWhat, TimeOut)
        End Function
        
        ''' <summary>
        ''' Takes and returns a Long. The QB2RALRIREN update calls below take their SyncID as a Long of
        ''' the same type.
        ''' </summary>
        Public Function UpdateSyncStatus(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal TableName As String, ByVal SyncType As String, ByVal SyncStatus As String, ByVal SyncMessage As String) As Long Implements ICISM_V0001_001_QBSP.UpdateSyncStatus
            ' TableName, SyncType, SyncStatus and SyncMessage are four consecutive Strings, so a
            ' misordered call compiles. Whatever Long comes back is passed through without checks.
            Return MyBase.Channel.UpdateSyncStatus(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, SyncID, TableName, SyncType, SyncStatus, SyncMessage)
        End Function
        
        ''' <summary>
        ''' RestartSync names a table by String and returns a Boolean; it takes its credentials in
        ''' the same order as the other calls despite the p-prefixed names.
        ''' </summary>
        Public Function RestartSync(ByVal pRALRIRENCompanyID As Integer, ByVal pCISMPW As String, ByVal pSoftwarePartnerID As Integer, ByVal pSPPW As String, ByVal pTable As String) As Boolean Implements ICISM_V0001_001_QBSP.RestartSync
            Return MyBase.Channel.RestartSync(pRALRIRENCompanyID, pCISMPW, pSoftwarePartnerID, pSPPW, pTable)
        End Function
        
        ''' <summary>
        ''' Returns a plain Date, which cannot be Nothing; if the service sends a minimum date for a
        ''' table with no successful sync, the caller sees Date.MinValue.
        ''' </summary>
        Public Function GetLastSuccessfulSyncStartDateTime(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TableName As String) As Date Implements ICISM_V0001_001_QBSP.GetLastSuccessfulSyncStartDateTime
            Return MyBase.Channel.GetLastSuccessfulSyncStartDateTime(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, TableName)
        End Function
        
        ''' <summary>
        ''' Takes no credentials and reads the service's clock, so a caller can compare it with its
        ''' own DateTime.Now to see the skew between the two machines.
        ''' </summary>
        Public Function GetRALRIRENServerCurrentDateTime() As Date Implements ICISM_V0001_001_QBSP.GetRALRIRENServerCurrentDateTime
            Return MyBase.Channel.GetRALRIRENServerCurrentDateTime
        End Function
        
        ''' <summary>
        ''' QB-side feed of additions, paged by PageNumber and BlockSize and tied to a Long SyncID.
        ''' Its CustomerChangesFromSP element type is the one the partner pushes in through
        ''' UpdateCustomersFromSP2RALRIREN.
        ''' </summary>
        Public Function GetCustomerAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Same arguments and element type as GetCustomerAddsFromRALRIREN2QB; the two are separate
        ''' operations, so a caller processing both makes two paged passes.
        ''' </summary>
        Public Function GetCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports per-record outcomes for the customer feeds under the same SyncID. It takes
        ''' CustomerInfoUpdateStatusFromQB, whereas the contact, note and payment status calls take
        ''' the plain UpdateStatusFromQB type.
        ''' </summary>
        Public Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of CustomerInfoUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForCustomerChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Contact additions for the QB side, paged and keyed by SyncID, as
        ''' CustomerContactChangesFromSP records.
        ''' </summary>
        Public Function GetCustomerContactAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerContactChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerContactAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerContactAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Contact changes with the same shape as the additions feed; results are reported back
        ''' through UpdateStatusForCustomerContactChangesFromRALRIREN2QB.
        ''' </summary>
        Public Function GetCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerContactChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerContactChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerContactChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Takes List(Of UpdateStatusFromQB) and returns a single String.
        ''' </summary>
        Public Function UpdateStatusForCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForCustomerContactChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerContactChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Note additions for the QB side, in the CustomerNoteChangesFromSP type used by the
        ''' partner-side note push.
        ''' </summary>
        Public Function GetCustomerNoteAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerNoteChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerNoteAddsFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerNoteAddsFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Note changes, paged and keyed by SyncID like the additions feed.
        ''' </summary>
        Public Function GetCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of CustomerNoteChangesFromSP) Implements ICISM_V0001_001_QBSP.GetCustomerNoteChangesFromRALRIREN2QB
            Return MyBase.Channel.GetCustomerNoteChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports note outcomes as List(Of UpdateStatusFromQB) under the SyncID the feeds used.
        ''' </summary>
        Public Function UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForCustomerNoteChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Carries five lists in one request (customers, contacts, ship-to addresses, custom
        ''' fields, notes) plus SyncID, so the whole batch must fit one message within the binding's
        ''' size quota. The String result is the only reply.
        ''' </summary>
        Public Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of CustomerFromQB), ByVal ccs As System.Collections.Generic.List(Of CustomerContactFromQB), ByVal stas As System.Collections.Generic.List(Of ShipToAddressFromQB), ByVal ccfs As System.Collections.Generic.List(Of CustomerCustomFieldFromQB), ByVal cns As System.Collections.Generic.List(Of CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateCustomersFromQB2RALRIREN
            Return MyBase.Channel.UpdateCustomersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custs, ccs, stas, ccfs, cns, SyncID)
        End Function
        
        ''' <summary>
        ''' Notes only. UpdateCustomersFromQB2RALRIREN also carries a note list.
        ''' </summary>
        Public Function UpdateCustomerNotesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custnotes As System.Collections.Generic.List(Of CustomerNoteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateCustomerNotesFromQB2RALRIREN
            ' Sends only the note list, so a note-only batch does not need the four empty
            ' customer, contact, ship-to and custom-field lists of the combined call.
            Return MyBase.Channel.UpdateCustomerNotesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custnotes, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes QB customer types as a List(Of CustomerTypeFromQB) with the sync's Long SyncID;
        ''' the String reply is returned as is.
        ''' </summary>
        Public Function UpdateCustomerTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of CustomerTypeFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateCustomerTypesFromQB2RALRIREN
            Return MyBase.Channel.UpdateCustomerTypesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Items, item custom fields and item lines travel together in one request with SyncID; the
        ''' item list uses ItemFromQB like the RALRIREN item feeds.
        ''' </summary>
        Public Function UpdateItemsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal items As System.Collections.Generic.List(Of ItemFromQB), ByVal icfs As System.Collections.Generic.List(Of ItemCustomFieldFromQB), ByVal ils As System.Collections.Generic.List(Of ItemLineFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateItemsFromQB2RALRIREN
            Return MyBase.Channel.UpdateItemsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, items, icfs, ils, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes inventory sites with SyncID; InventorySiteFromQB matches the read feed's type.
        ''' </summary>
        Public Function UpdateInventorySitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal sites As System.Collections.Generic.List(Of InventorySiteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateInventorySitesFromQB2RALRIREN
            Return MyBase.Channel.UpdateInventorySitesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, sites, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes item-site records with SyncID; the list type matches GetItemSitesFromRALRIREN2SP.
        ''' </summary>
        Public Function UpdateItemSitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal itemsites As System.Collections.Generic.List(Of ItemSiteFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateItemSitesFromQB2RALRIREN
            Return MyBase.Channel.UpdateItemSitesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, itemsites, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes job types with SyncID; one String comes back.
        ''' </summary>
        Public Function UpdateJobTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of JobTypeFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateJobTypesFromQB2RALRIREN
            Return MyBase.Channel.UpdateJobTypesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Payment changes for the QB side, paged and tied to SyncID, as PaymentChangesFromSP
        ''' records like those pushed through UpdatePaymentsFromSP2RALRIREN.
        ''' </summary>
        Public Function GetPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of PaymentChangesFromSP) Implements ICISM_V0001_001_QBSP.GetPaymentChangesFromRALRIREN2QB
            Return MyBase.Channel.GetPaymentChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports payment outcomes as List(Of UpdateStatusFromQB), the same status type as the
        ''' contact and note calls.
        ''' </summary>
        Public Function UpdateStatusForPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of UpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForPaymentChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForPaymentChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Pushes payment terms from QB with SyncID.
        ''' </summary>
        Public Function UpdatePaymentTermsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of PaymentTermFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdatePaymentTermsFromQB2RALRIREN
            Return MyBase.Channel.UpdatePaymentTermsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Price levels and per-item prices go as two lists in one request; incomingPL and
        ''' incomingPLPI have different element types, so swapping them is a compile error.
        ''' </summary>
        Public Function UpdatePriceLevelsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingPL As System.Collections.Generic.List(Of PriceLevelFromQB), ByVal incomingPLPI As System.Collections.Generic.List(Of PriceLevelPerItemFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdatePriceLevelsFromQB2RALRIREN
            Return MyBase.Channel.UpdatePriceLevelsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incomingPL, incomingPLPI, SyncID)
        End Function
        
        ''' <summary>
        ''' Purchase-order headers, header custom fields, lines and line custom fields go in one
        ''' request with SyncID; the four list types differ, so a misordered call does not compile.
        ''' </summary>
        Public Function UpdatePurchaseOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of PurchaseOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of PurchaseOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of PurchaseOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of PurchaseOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdatePurchaseOrdersFromQB2RALRIREN
            Return MyBase.Channel.UpdatePurchaseOrdersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes sales reps with SyncID.
        ''' </summary>
        Public Function UpdateSalesRepsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of SalesRepFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateSalesRepsFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesRepsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Pushes ship methods with SyncID.
        ''' </summary>
        Public Function UpdateShipMethodsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ShipMethodFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateShipMethodsFromQB2RALRIREN
            Return MyBase.Channel.UpdateShipMethodsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Sales-transaction changes for the QB side, paged and tied to SyncID, in the
        ''' SalesTransactionTableChangesFromSP type the partner push uses.
        ''' </summary>
        Public Function GetSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP) Implements ICISM_V0001_001_QBSP.GetSalesTransactionChangesFromRALRIREN2QB
            Return MyBase.Channel.GetSalesTransactionChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports outcomes with SalesTransactionUpdateStatusFromQB, a type of its own rather than
        ''' the shared UpdateStatusFromQB.
        ''' </summary>
        Public Function UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesTransactionUpdateStatusFromQB As System.Collections.Generic.List(Of SalesTransactionUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfSalesTransactionUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Four part-lists (headers, header custom fields, lines, line custom fields) in one
        ''' request, matching the element types of the four sales-transaction part-feeds.
        ''' </summary>
        Public Function UpdateSalesTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of SalesTransactionLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of SalesTransactionLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateSalesTransactionsFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesTransactionsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Linked transactions go separately from UpdateSalesTransactionsFromQB2RALRIREN, in
        ''' SalesTransactionLinkedTransactionFromQB records.
        ''' </summary>
        Public Function UpdateSalesLinkedTransFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal linkedtrans As System.Collections.Generic.List(Of SalesTransactionLinkedTransactionFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateSalesLinkedTransFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesLinkedTransFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, linkedtrans, SyncID)
        End Function
        
        ''' <summary>
        ''' Sales-order changes for the QB side, paged and tied to SyncID.
        ''' </summary>
        Public Function GetSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP) Implements ICISM_V0001_001_QBSP.GetSalesOrderChangesFromRALRIREN2QB
            Return MyBase.Channel.GetSalesOrderChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Reports outcomes with SalesOrderUpdateStatusFromQB, parallel to the sales-transaction
        ''' status call.
        ''' </summary>
        Public Function UpdateStatusForSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesOrderUpdateStatusFromQB As System.Collections.Generic.List(Of SalesOrderUpdateStatusFromQB)) As String Implements ICISM_V0001_001_QBSP.UpdateStatusForSalesOrderChangesFromRALRIREN2QB
            Return MyBase.Channel.UpdateStatusForSalesOrderChangesFromRALRIREN2QB(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SyncID, ListOfSalesOrderUpdateStatusFromQB)
        End Function
        
        ''' <summary>
        ''' Four sales-order part-lists in one request, mirroring the sales-transaction update.
        ''' </summary>
        Public Function UpdateSalesOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of SalesOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of SalesOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of SalesOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of SalesOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateSalesOrdersFromQB2RALRIREN
            Return MyBase.Channel.UpdateSalesOrdersFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, headercfs, lines, linecfs, SyncID)
        End Function
        
        ''' <summary>
        ''' Build-assembly headers and lines go together with SyncID, with no custom-field lists.
        ''' </summary>
        Public Function UpdateBuildAssembliesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of BuildAssemblyHeaderFromQB), ByVal lines As System.Collections.Generic.List(Of BuildAssemblyLineFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateBuildAssembliesFromQB2RALRIREN
            Return MyBase.Channel.UpdateBuildAssembliesFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, headers, lines, SyncID)
        End Function
        
        ''' <summary>
        ''' UOM sets and their units travel as two differently typed lists in one request.
        ''' </summary>
        Public Function UpdateUOMSetsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingUOMSs As System.Collections.Generic.List(Of UOMSetFromQB), ByVal incomingUOMUs As System.Collections.Generic.List(Of UOMUnitFromQB), ByVal SyncID As Long) As String Implements ICISM_V0001_001_QBSP.UpdateUOMSetsFromQB2RALRIREN
            Return MyBase.Channel.UpdateUOMSetsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incomingUOMSs, incomingUOMUs, SyncID)
        End Function
        
        ''' <summary>
        ''' Returns a List(Of String) rather than the single String the other QB2RALRIREN updates
        ''' return, so a caller checking results must handle several entries.
        ''' </summary>
        Public Function UpdateDeletedRecordsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String) Implements ICISM_V0001_001_QBSP.UpdateDeletedRecordsFromQB2RALRIREN
            ' Takes List(Of DeletedRecordFromQB) and SyncID;
            ' UpdateDeletedTransactionsFromQB2RALRIREN has the same signature but is a separate
            ' service operation.
            Return MyBase.Channel.UpdateDeletedRecordsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Same argument and return types as UpdateDeletedRecordsFromQB2RALRIREN, so passing a list
        ''' to the wrong one of the two compiles without complaint.
        ''' </summary>
        Public Function UpdateDeletedTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String) Implements ICISM_V0001_001_QBSP.UpdateDeletedTransactionsFromQB2RALRIREN
            Return MyBase.Channel.UpdateDeletedTransactionsFromQB2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, incoming, SyncID)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and no credentials; the String result is returned unread.
        ''' </summary>
        Public Function CheckDbConnection() As String Implements ICISM_V0001_001_QBSP.CheckDbConnection
            Return MyBase.Channel.CheckDbConnection
        End Function
        
        ''' <summary>
        ''' Returns a Date like GetRALRIRENServerCurrentDateTime; the two are separate service
        ''' operations.
        ''' </summary>
        Public Function GetRALRIRENServerCurrentDateTimeXml() As Date Implements ICISM_V0001_001_QBSP.GetRALRIRENServerCurrentDateTimeXml
            Return MyBase.Channel.GetRALRIRENServerCurrentDateTimeXml
        End Function
        
        ''' <summary>
        ''' A Sub: nothing comes back to check, so a caller learns of failure only through an
        ''' exception thrown by the channel. All five arguments are Strings and can be swapped
        ''' without a compile error.
        ''' </summary>
        Public Sub CreateReferralSourceRecordXml(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String) Implements ICISM_V0001_001_QBSP.CreateReferralSourceRecordXml
            MyBase.Channel.CreateReferralSourceRecordXml(ReferralCode, Referrer, ReferringIP, Notes, CreatedACookie)
        End Sub
        
        ''' <summary>
        ''' Takes no arguments and returns the service's String reply.
        ''' </summary>
        Public Function AlertIfSyncingNotWorkingXml() As String Implements ICISM_V0001_001_QBSP.AlertIfSyncingNotWorkingXml
            Return MyBase.Channel.AlertIfSyncingNotWorkingXml
        End Function
        
        ''' <summary>
        ''' Every argument is a String, including the company and partner IDs that the typed calls
        ''' take as Integer. Under Option Strict On an Integer will not convert to String
        ''' implicitly, so callers must call ToString; a Date turned into
        ''' BeginDateSent2RALRIRENFromSP with ToString() follows the current culture, so its text
        ''' varies between machines.
        ''' </summary>
        Public Function ResetSPChangesXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal BeginDateSent2RALRIRENFromSP As String) As String Implements ICISM_V0001_001_QBSP.ResetSPChangesXml
            Return MyBase.Channel.ResetSPChangesXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, BeginDateSent2RALRIRENFromSP)
        End Function
        
        ''' <summary>
        ''' All four credential values are Strings; the call passes them on with no check.
        ''' </summary>
        Public Function DeleteTestCompanyDataXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As String Implements ICISM_V0001_001_QBSP.DeleteTestCompanyDataXml
            Return MyBase.Channel.DeleteTestCompanyDataXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' String-typed settings call returning the same RALRIRENCompanyInfo as GetCompanySettings,
        ''' but with no ResetVariables argument.
        ''' </summary>
        Public Function GetCompanySettingsXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.GetCompanySettingsXml
            Return MyBase.Channel.GetCompanySettingsXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' String-typed form of GetCustomerInfoFromRALRIREN2SP: page numbers, block sizes and dates
        ''' arrive as text and are parsed, if at all, by the service. The first date slot is named
        ''' CreateDT here, but it sits where the typed call takes CreatedInQBDT. An empty or
        ''' malformed string reaches the service unchanged.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerInfoFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' String-typed parent lookup; the company and partner IDs are text, and CustomerListID is
        ''' forwarded unchanged.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ICISM_V0001_001_QBSP.GetParentCustomerListIDFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' String-typed deleted-customer feed; DeletedDT is text, so its format is whatever the
        ''' service parses.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of CustomerFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedCustomersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' The eleven Include flags are Strings here, not Booleans, so text such as "True" or "1"
        ''' is forwarded as typed and the service decides how to read it.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ItemInfoFromQB) Implements ICISM_V0001_001_QBSP.GetItemInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' String-typed deleted-item feed, returning ItemFromQB like the typed version.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ItemFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedItemsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' String-typed payment-term feed with all four date filters as text.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetPaymentTermsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Deleted payment terms, with DeletedDT as a String.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' String-typed price-level info feed, returning PriceLevelInfoFromQB like the typed call.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelInfoFromQB) Implements ICISM_V0001_001_QBSP.GetPriceLevelInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Deleted price levels as PriceLevelFromQB, with text arguments.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of PriceLevelFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' String-typed sales-rep feed.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetSalesRepsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        ''' <summary>
        ''' Deleted sales reps, filtered by a String DeletedDT.
        ''' </summary>
        Public Function GetDeletedSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesRepsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' String-typed ship-method feed.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetShipMethodsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        ''' <summary>
        ''' Deleted ship methods with text arguments.
        ''' </summary>
        Public Function GetDeletedShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedShipMethodsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' StartingTransactionDate is a String here, so the Nothing-versus-value distinction of the
        ''' typed Nullable(Of Date) becomes whatever the service makes of Nothing or empty text.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of SalesTransactionInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' String-typed form of the QB-side sales-transaction change feed: SyncID arrives as text
        ''' rather than Long, so a Long must be converted with ToString before the call.
        ''' </summary>
        Public Function GetSalesTransactionChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP) Implements ICISM_V0001_001_QBSP.GetSalesTransactionChangesFromRALRIREN2QBRestfulXml
            Return MyBase.Channel.GetSalesTransactionChangesFromRALRIREN2QBRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Deleted sales-transaction headers with a String DeletedInQBDT.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' StartingOrderDate is text here where the typed call takes Nullable(Of Date).
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of SalesOrderInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrdersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' String-typed sales-order change feed; SyncID is text like its sales-transaction
        ''' counterpart.
        ''' </summary>
        Public Function GetSalesOrderChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP) Implements ICISM_V0001_001_QBSP.GetSalesOrderChangesFromRALRIREN2QBRestfulXml
            Return MyBase.Channel.GetSalesOrderChangesFromRALRIREN2QBRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Deleted sales-order headers with text arguments.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Json counterpart of GetCompanySettingsXml, with the same four String credentials and no
        ''' reset flag.
        ''' </summary>
        Public Function GetCompanySettingsJson(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As RALRIRENCompanyInfo Implements ICISM_V0001_001_QBSP.GetCompanySettingsJson
            Return MyBase.Channel.GetCompanySettingsJson(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' Json counterpart of the Xml referral Sub; it returns nothing, so only a thrown exception
        ''' signals failure.
        ''' </summary>
        Public Sub CreateReferralSourceRecordJson(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String) Implements ICISM_V0001_001_QBSP.CreateReferralSourceRecordJson
            MyBase.Channel.CreateReferralSourceRecordJson(ReferralCode, Referrer, ReferringIP, Notes, CreatedACookie)
        End Sub
        
        ''' <summary>
        ''' Json form of the String-typed customer feed; as in the Xml form, the first date slot is
        ''' named CreateDT.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerInfoFromQB) Implements ICISM_V0001_001_QBSP.GetCustomerInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Json parent-customer lookup with String IDs.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ICISM_V0001_001_QBSP.GetParentCustomerListIDFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Json deleted-customer feed.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of CustomerFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedCustomersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json item feed whose eleven Include flags are Strings, in the same order as the Boolean
        ''' flags of GetItemInfoFromRALRIREN2SP.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ItemInfoFromQB) Implements ICISM_V0001_001_QBSP.GetItemInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' Json deleted-item feed.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ItemFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedItemsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json payment-term feed.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetPaymentTermsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Json deleted payment terms.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of PaymentTermFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json price-level info feed.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelInfoFromQB) Implements ICISM_V0001_001_QBSP.GetPriceLevelInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Json deleted price levels.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of PriceLevelFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json sales-rep feed.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetSalesRepsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        ''' <summary>
        ''' Json deleted sales reps.
        ''' </summary>
        Public Function GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of SalesRepFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesRepsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json ship-method feed.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetShipMethodsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        ''' <summary>
        ''' Json deleted ship methods.
        ''' </summary>
        Public Function GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ShipMethodFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedShipMethodsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Json sales-transaction feed; HeaderTxnID, TxnType and StartingTransactionDate are three
        ''' adjacent Strings, so any two can be swapped without a compile error.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of SalesTransactionInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesTransactionsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' Json deleted sales-transaction headers.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Json sales-order feed with StartingOrderDate as text.
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of SalesOrderInfoFromQB) Implements ICISM_V0001_001_QBSP.GetSalesOrdersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Json deleted sales-order headers, the last of the String-typed read feeds.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB) Implements ICISM_V0001_001_QBSP.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
    End Class
    
End Namespace
