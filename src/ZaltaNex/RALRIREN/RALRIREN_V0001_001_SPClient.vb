' Wraps the remote contract ICISM_V0001_001_SP in a Windows Communication Foundation client. Every
' method passes its arguments, unchanged and in order, to MyBase.Channel, the proxy that
' ClientBase builds from the chosen constructor's endpoint settings, and returns the service's
' reply; nothing is checked, cached or converted here. The operations are paged reads filtered by
' dates, reads of records deleted since a date, updates that send a list and receive one, and
' single-key lookups. The only shared state is the base class's channel, which opens on the first
' call and, once faulted, needs Abort and a new instance.
Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these one-line forwarding bodies, so
    ''' stepping into a call on this client never stops inside this class; to watch arguments or
    ''' results here, set a breakpoint inside a method. The class both inherits ClientBase for the
    ''' contract and implements that same contract, so an instance can be handed to code that only
    ''' expects ICISM_V0001_001_SP, and a test double of that interface can stand in for it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RALRIREN_V0001_001_SPClient
        Inherits System.ServiceModel.ClientBase(Of ZaltaNex.RALRIREN.ICISM_V0001_001_SP)
        Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP
        
        ''' <summary>
        ''' Reads the endpoint for this contract from the application configuration. ClientBase
        ''' throws InvalidOperationException when the configuration holds no endpoint for the
        ''' contract or more than one, and in that case one of the named overloads below is needed.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the configured endpoint element whose name equals endpointConfigurationName;
        ''' binding, address and behaviors all come from that element. A name that matches no
        ''' element makes the base constructor throw before any call is made.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes binding and behaviors from the named endpoint element but replaces its address
        ''' with remoteAddress, which the base class turns into an EndpointAddress, so one
        ''' configuration entry can serve several servers. A string that is not a valid URI fails
        ''' here, at construction, rather than on the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the String overload, but the caller builds the EndpointAddress, which can also
        ''' carry an endpoint identity and address headers that a plain string cannot express.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client without reading any configuration: the caller supplies the whole
        ''' binding and the address, so timeouts, message size limits and security must all be set
        ''' on the Binding object itself. Endpoint behaviors that would otherwise come from the
        ''' configuration file are not applied.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Unlike every other call in this client, the password parameter is named CompanyPW rather
        ''' than CISMPW and the list ends with ResetVariables; the four credential values still sit
        ''' in the same positions as elsewhere. ResetVariables is passed through as given, and its
        ''' effect is decided by the service.
        ''' </summary>
        Public Function GetCompanySettings(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ResetVariables As Boolean) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCompanySettings
            ' Each call is synchronous and blocks the calling thread until the service replies or
            ' the binding's send timeout runs out. A service-side fault surfaces as FaultException
            ' and a transport failure as CommunicationException or TimeoutException; after a
            ' transport failure this instance is faulted and every later call on it throws.
            Return MyBase.Channel.GetCompanySettings(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, ResetVariables)
        End Function
        
        ''' <summary>
        ''' Looks a company up by UserName instead of the Integer company ID and, unlike
        ''' GetCompanySettings, has no ResetVariables flag. Both return RALRIRENCompanyInfo, so the
        ''' result can feed the same handling code.
        ''' </summary>
        Public Function GetCompanySettingsByUserName(ByVal UserName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCompanySettingsByUserName
            Return MyBase.Channel.GetCompanySettingsByUserName(UserName, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' Returns the same RALRIRENCompanyInfo type as GetCompanySettings. A timeout does not show
        ''' whether the service acted on the request, so sending the same call again right after a
        ''' timeout can reach the service a second time.
        ''' </summary>
        Public Function CreateNewRALRIRENCompany(ByVal UserName As String, ByVal CompanyName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.CreateNewRALRIRENCompany
            ' UserName, CompanyName and CompanyPW are sent as given; nothing on this side checks
            ' for Nothing, empty or duplicate names, so any such case is settled by the service
            ' and comes back either in the returned RALRIRENCompanyInfo or as a fault.
            Return MyBase.Channel.CreateNewRALRIRENCompany(UserName, CompanyName, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' Paged read with the common filter set: the four credential values, then PageNumber and
        ''' BlockSize, then CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT and ModifiedInCISMDT,
        ''' then CustomerListID. The four dates are adjacent Date parameters, so swapping two of
        ''' them in a positional call still compiles and silently changes the query; named arguments
        ''' guard against that. Each Date is a value type, so every filter always carries some value
        ''' to the service. The element type is CustomerInfoFromQB, not the CustomerFromQB of the
        ''' next read.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerInfoFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' This method names its first two date filters CreatedDT and ModifiedDT, not CreatedInQBDT
        ''' and ModifiedInQBDT as the other calls do. A named-argument call copied from
        ''' GetCustomerInfoFromRALRIREN2SP will not compile here until those two names are changed.
        ''' </summary>
        Public Function GetCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedDT As Date, ByVal ModifiedDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomersFromRALRIREN2SP
            ' Apart from the names of the first two dates, the argument list matches
            ' GetCustomerInfoFromRALRIREN2SP slot for slot, so a positional call written for one
            ' also compiles for the other; only the element type of the returned list tells them
            ' apart.
            Return MyBase.Channel.GetCustomersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedDT, ModifiedDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' A single-value lookup with no paging and no date filters, just the credentials and one
        ''' CustomerListID, and the answer comes back as a String rather than a list. What is
        ''' returned for a customer with no parent is whatever the service sends.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetParentCustomerListIDFromRALRIREN2SP
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Deleted customers come back as CustomerFromQB, the same type GetCustomersFromRALRIREN2SP
        ''' returns. The only filter is DeletedDT; there are no created or modified dates and no
        ''' CustomerListID. Like the other Date filters, DeletedDT cannot be Nothing.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedCustomersFromRALRIREN2SP
            ' Deleted-record reads take seven arguments: the four credential values, PageNumber,
            ' BlockSize and one date. PageNumber and BlockSize are plain Integers that this client
            ' never checks, so zero or negative values reach the service unchanged, and because
            ' the client keeps no page position the caller must track which page to request next
            ' and when to stop.
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Sends a whole list of customer changes in one request and gets a list of the same type
        ''' back. The list is serialized into the message, so nothing the service sets on the
        ''' records appears in the caller's objects; any per-record outcome has to be read from the
        ''' returned list. A very large list makes one large message that can exceed a message size
        ''' limit, which fails the whole call rather than part of it.
        ''' </summary>
        Public Function UpdateCustomersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateCustomersFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomersFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, custs)
        End Function
        
        ''' <summary>
        ''' Takes one Integer key, CCFSP_ID, and returns one String, with no paging or date filters.
        ''' The same key-to-String shape repeats for contacts, notes, payments, sales transactions
        ''' and sales orders below, each with its own key name.
        ''' </summary>
        Public Function GetCustomerIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Same request shape as UpdateCustomersFromSP2RALRIREN, carrying
        ''' CustomerContactChangesFromSP records; the reply is a new list of that type, which the
        ''' caller must read instead of the list it passed in.
        ''' </summary>
        Public Function UpdateCustomerContactsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal contacts As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateCustomerContactsFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomerContactsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, contacts)
        End Function
        
        ''' <summary>
        ''' Contact lookup keyed by CCCFSP_ID, a name that differs from the customer lookup's
        ''' CCFSP_ID by one letter; both are Integers, so passing the wrong key compiles without
        ''' complaint.
        ''' </summary>
        Public Function GetCustomerContactIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCCFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerContactIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerContactIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CCCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Notes follow the same list-in, list-out pattern as customers and contacts, with
        ''' CustomerNoteChangesFromSP as both the argument and the result element type.
        ''' </summary>
        Public Function UpdateCustomerNotesFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal notes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateCustomerNotesFromSP2RALRIREN
            Return MyBase.Channel.UpdateCustomerNotesFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, notes)
        End Function
        
        ''' <summary>
        ''' Note lookup keyed by CNCFSP_ID, returning a String in the same way as the customer and
        ''' contact lookups above.
        ''' </summary>
        Public Function GetCustomerNoteIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CNCFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerNoteIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCustomerNoteIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CNCFSP_ID)
        End Function
        
        ''' <summary>
        ''' Same eleven arguments, in the same order, as GetCustomerInfoFromRALRIREN2SP, with
        ''' CustomerListID as the final String; only the element type, ShipToAddressFromQB, differs,
        ''' so calling the wrong read still compiles until the result is used.
        ''' </summary>
        Public Function GetShipToAddressesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetShipToAddressesFromRALRIREN2SP
            Return MyBase.Channel.GetShipToAddressesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Contact read with the same eleven-argument shape, returning CustomerContactFromQB. That
        ''' is a different type from the CustomerContactChangesFromSP records that
        ''' UpdateCustomerContactsFromSP2RALRIREN sends and receives, so read results cannot be
        ''' passed to the update call without mapping them first.
        ''' </summary>
        Public Function GetCustomerContactsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerContactsFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerContactsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Customer custom fields come back as CustomerCustomFieldFromQB rows, paged and filtered
        ''' like the customer read and narrowed by the same CustomerListID argument.
        ''' </summary>
        Public Function GetCustomerCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Ten arguments only: there is no trailing ListID string, so the only narrowing is paging
        ''' plus the four Date filters. A call copied from a customer read must drop its last
        ''' argument to compile.
        ''' </summary>
        Public Function GetCustomerTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCustomerTypesFromRALRIREN2SP
            Return MyBase.Channel.GetCustomerTypesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' Same ten-argument shape as GetCustomerTypesFromRALRIREN2SP, returning JobTypeFromQB.
        ''' </summary>
        Public Function GetJobTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.JobTypeFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetJobTypesFromRALRIREN2SP
            Return MyBase.Channel.GetJobTypesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' The eleven Include flags follow ItemListID in a fixed order from IncludeInventory to
        ''' IncludeSubtotal, making twenty-two arguments in all. Adjacent Booleans accept each
        ''' other's values, so a positional call with two flags swapped compiles and quietly
        ''' requests different item kinds. For example, True in only the first flag slot sends
        ''' IncludeInventory as True and the other ten as False. Named arguments keep each flag tied
        ''' to its kind.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal IncludeInventory As Boolean, ByVal IncludeNonInventory As Boolean, ByVal IncludeService As Boolean, ByVal IncludeDiscount As Boolean, ByVal IncludeOtherCharge As Boolean, ByVal IncludeAssembly As Boolean, ByVal IncludeGroup As Boolean, ByVal IncludePayment As Boolean, ByVal IncludeSalesTaxItem As Boolean, ByVal IncludeSalesTaxGroup As Boolean, ByVal IncludeSubtotal As Boolean) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetItemInfoFromRALRIREN2SP
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' Type is an unchecked string that selects item kinds, while GetItemInfoFromRALRIREN2SP uses
        ''' Boolean flags instead. The two calls do not share a filter format.
        ''' </summary>
        Public Function GetItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal Type As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetItemsFromRALRIREN2SP
            ' Returns ItemFromQB, the same element type as GetDeletedItemsFromRALRIREN2SP, while
            ' GetItemInfoFromRALRIREN2SP returns ItemInfoFromQB; code that merges live and deleted
            ' items should pair the deleted read with this call.
            Return MyBase.Channel.GetItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, Type)
        End Function
        
        ''' <summary>
        ''' Inventory sites use the ten-argument shape with no ListID filter, returning
        ''' InventorySiteFromQB.
        ''' </summary>
        Public Function GetInventorySitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.InventorySiteFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetInventorySitesFromRALRIREN2SP
            Return MyBase.Channel.GetInventorySitesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' Item sites are read without any ItemListID argument, so only paging and the four dates
        ''' reach the service; picking out the sites of one item has to happen on the returned list.
        ''' </summary>
        Public Function GetItemSitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemSiteFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetItemSitesFromRALRIREN2SP
            Return MyBase.Channel.GetItemSitesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT)
        End Function
        
        ''' <summary>
        ''' Unlike item sites, item custom fields accept ItemListID as the eleventh argument,
        ''' returning ItemCustomFieldFromQB.
        ''' </summary>
        Public Function GetItemCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetItemCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetItemCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID)
        End Function
        
        ''' <summary>
        ''' Takes seven arguments ending in DeletedDT and returns ItemFromQB, matching
        ''' GetItemsFromRALRIREN2SP rather than GetItemInfoFromRALRIREN2SP.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedItemsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Payments use the list-in, list-out update pattern with PaymentChangesFromSP. The list
        ''' parameter is named changes here, as in the sales transaction and sales order updates,
        ''' while the customer, contact and note updates use custs, contacts and notes, which
        ''' matters for named-argument calls.
        ''' </summary>
        Public Function UpdatePaymentsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdatePaymentsFromSP2RALRIREN
            Return MyBase.Channel.UpdatePaymentsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Payment lookup keyed by the Integer PFSP_ID, returning one String like the other key
        ''' lookups.
        ''' </summary>
        Public Function GetPaymentIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPaymentIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetPaymentIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PFSP_ID)
        End Function
        
        ''' <summary>
        ''' Payment terms use the eleven-argument read shape with PaymentTermListID as the final
        ''' String.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPaymentTermsFromRALRIREN2SP
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Deleted payment terms return PaymentTermFromQB, the same element type as the live read,
        ''' so both results can share one handling path.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedPaymentTermsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Price levels have three reads with identical arguments: this one returns
        ''' PriceLevelInfoFromQB, GetPriceLevelsFromRALRIREN2SP returns PriceLevelFromQB, and
        ''' GetPriceLevelPerItemsFromRALRIREN2SP returns PriceLevelPerItemFromQB. Only the method
        ''' name decides which record type comes back.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPriceLevelInfoFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        Public Function GetPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPriceLevelsFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Although the rows are per item, this call narrows only by PriceLevelListID; there is no
        ''' ItemListID argument.
        ''' </summary>
        Public Function GetPriceLevelPerItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPriceLevelPerItemsFromRALRIREN2SP
            Return MyBase.Channel.GetPriceLevelPerItemsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Returns PriceLevelFromQB, matching GetPriceLevelsFromRALRIREN2SP. The date slot is named
        ''' DeletedDT here, while the purchase order, sales transaction, sales order and build
        ''' assembly deleted reads name the same slot DeletedInQBDT, which matters only for
        ''' named-argument calls.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedPriceLevelsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Adds a twelfth argument, StartingOrderDate, typed Nullable(Of Date): unlike the four
        ''' Date filters before it, it can be passed as Nothing, and the request then carries no
        ''' date in that slot. HeaderTxnID sits in the eleventh position as a String.
        ''' </summary>
        Public Function GetPurchaseOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetPurchaseOrdersFromRALRIREN2SP
            Return MyBase.Channel.GetPurchaseOrdersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Deleted purchase orders come back as PurchaseOrderHeaderFromQB, a different type from
        ''' the PurchaseOrderInfoFromQB that GetPurchaseOrdersFromRALRIREN2SP returns, so the two
        ''' results need separate handling.
        ''' </summary>
        Public Function GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedPurchaseOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Units of measure are narrowed by UOMSetListID in the last slot and returned as
        ''' UOMInfoFromQB.
        ''' </summary>
        Public Function GetUOMInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal UOMSetListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetUOMInfoFromRALRIREN2SP
            Return MyBase.Channel.GetUOMInfoFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, UOMSetListID)
        End Function
        
        ''' <summary>
        ''' Unlike customers, items, payment terms, price levels, sales reps and ship methods,
        ''' deleted UOM records come back as UOMSetFromQB. That is a different type from the
        ''' UOMInfoFromQB list that GetUOMInfoFromRALRIREN2SP returns, so code handling both needs
        ''' separate paths.
        ''' </summary>
        Public Function GetDeletedUOMsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMSetFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedUOMsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedUOMsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Sales reps use the eleven-argument read shape with SalesRepListID and return
        ''' SalesRepFromQB, the same type as the deleted read below.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesRepsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        Public Function GetDeletedSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedSalesRepsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Ship methods follow the same pairing as sales reps: ShipMethodFromQB comes back from
        ''' both the live read, narrowed by ShipMethodListID, and the deleted read.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetShipMethodsFromRALRIREN2SP
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        Public Function GetDeletedShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedShipMethodsFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Thirteen arguments: the common ten, then HeaderTxnID, TxnType and the nullable
        ''' StartingTransactionDate. HeaderTxnID and TxnType are adjacent Strings, so swapping them
        ''' compiles; TxnType is sent as given with no check on this side.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' Linked transactions take HeaderTxnID and TxnType like the headers read but no starting
        ''' date, so narrowing by transaction date is available only on
        ''' GetSalesTransactionsFromRALRIREN2SP.
        ''' </summary>
        Public Function GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionLinkedTransactionsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType)
        End Function
        
        ''' <summary>
        ''' Returns SalesTransactionHeaderFromQB, the same type as the deleted header read, so live
        ''' and deleted headers can be compared directly; the arguments match the
        ''' linked-transactions read.
        ''' </summary>
        Public Function GetSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType)
        End Function
        
        ''' <summary>
        ''' Header custom fields drop TxnType and keep only HeaderTxnID after the dates, giving
        ''' eleven arguments; a call copied from the headers read must lose its last String to
        ''' compile.
        ''' </summary>
        Public Function GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Lines are read with the same eleven arguments as the header custom fields, narrowed by
        ''' HeaderTxnID and returned as SalesTransactionLineFromQB.
        ''' </summary>
        Public Function GetSalesTransactionLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionLinesFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLinesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Line custom fields share that eleven-argument shape and return
        ''' SalesTransactionLineCustomFieldFromQB.
        ''' </summary>
        Public Function GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionLineCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Deleted sales transactions are read at header level only, filtered by DeletedInQBDT and
        ''' returned as SalesTransactionHeaderFromQB.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedSalesTransactionHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Sales transaction changes travel as SalesTransactionTableChangesFromSP in a list named
        ''' changes, and the reply is a new list of the same type.
        ''' </summary>
        Public Function UpdateSalesTransactionsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateSalesTransactionsFromSP2RALRIREN
            Return MyBase.Channel.UpdateSalesTransactionsFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Lookup keyed by STHFSP_ID that returns only a String; the next method takes the same key
        ''' and returns four strings instead.
        ''' </summary>
        Public Function GetSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesTransactionIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Returns ValueTupleOfstringstringstringstring, a type holding four strings. The method
        ''' name lists ID, status, error message and reference number, but which field holds which
        ''' is set by that type and the service, so check the type before reading its fields by
        ''' position.
        ''' </summary>
        Public Function GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As ZaltaNex.RALRIREN.ValueTupleOfstringstringstringstring Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Same STHFSP_ID key as GetSalesTransactionIDFromSP2RALRIRENRecord, but a separate service
        ''' operation for canceled transactions; both return a single String.
        ''' </summary>
        Public Function GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCanceledSalesTransactionIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, STHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Unlike the lookups, this call is keyed by the String TxnID rather than STHFSP_ID, and
        ''' sends StatusFromQB and MessageFromQB as given; its String result is whatever the service
        ''' returns.
        ''' </summary>
        Public Function UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateCanceledSalesTransactionFromSP2RALRIRENRecord
            Return MyBase.Channel.UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, TxnID, StatusFromQB, MessageFromQB)
        End Function
        
        ''' <summary>
        ''' Sales orders mirror purchase orders: twelve arguments ending in HeaderTxnID and the
        ''' nullable StartingOrderDate, returning SalesOrderInfoFromQB. Unlike
        ''' GetSalesTransactionsFromRALRIREN2SP there is no TxnType slot.
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrdersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Sales order headers take eleven arguments with no TxnType, so code ported from the sales
        ''' transaction headers read must drop that last String.
        ''' </summary>
        Public Function GetSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Sales order header custom fields share the eleven-argument shape and the HeaderTxnID
        ''' filter.
        ''' </summary>
        Public Function GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Returns SalesOrderLineFromQB. The header, custom field and line reads each take their
        ''' own PageNumber and BlockSize, so the caller pages through each part of an order on its
        ''' own.
        ''' </summary>
        Public Function GetSalesOrderLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderLinesFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderLinesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        Public Function GetSalesOrderLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineCustomFieldFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderLineCustomFieldsFromRALRIREN2SP
            Return MyBase.Channel.GetSalesOrderLineCustomFieldsFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID)
        End Function
        
        ''' <summary>
        ''' Deleted sales orders come back as SalesOrderHeaderFromQB, the same type that
        ''' GetSalesOrderHeadersFromRALRIREN2SP returns.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedSalesOrderHeadersFromRALRIREN2SP
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Sales order changes use SalesOrderTableChangesFromSP in both directions; as with the
        ''' other updates, only the returned list reflects what the service did.
        ''' </summary>
        Public Function UpdateSalesOrdersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateSalesOrdersFromSP2RALRIREN
            Return MyBase.Channel.UpdateSalesOrdersFromSP2RALRIREN(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, changes)
        End Function
        
        ''' <summary>
        ''' Keyed by SOHFSP_ID rather than the STHFSP_ID of the sales transaction lookups; both are
        ''' Integers, so passing the wrong one compiles.
        ''' </summary>
        Public Function GetSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesOrderIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Returns the same four-string ValueTupleOfstringstringstringstring type as the sales
        ''' transaction variant, so both can share the code that reads it.
        ''' </summary>
        Public Function GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As ZaltaNex.RALRIREN.ValueTupleOfstringstringstringstring Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord
            Return MyBase.Channel.GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Canceled-order lookup by the same SOHFSP_ID, returning one String.
        ''' </summary>
        Public Function GetCanceledSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetCanceledSalesOrderIDFromSP2RALRIRENRecord
            Return MyBase.Channel.GetCanceledSalesOrderIDFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, SOHFSP_ID)
        End Function
        
        ''' <summary>
        ''' Takes the String TxnID, not the Integer SOHFSP_ID that
        ''' GetCanceledSalesOrderIDFromSP2RALRIRENRecord uses.
        ''' </summary>
        Public Function UpdateCanceledSalesOrderFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.UpdateCanceledSalesOrderFromSP2RALRIRENRecord
            ' StatusFromQB and MessageFromQB are adjacent Strings, so swapping them in a
            ' positional call compiles without any warning.
            Return MyBase.Channel.UpdateCanceledSalesOrderFromSP2RALRIRENRecord(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, TxnID, StatusFromQB, MessageFromQB)
        End Function
        
        ''' <summary>
        ''' Build assemblies use the twelve-argument shape with HeaderTxnID and the nullable
        ''' StartingBuildAssemblyDate, returning BuildAssemblyInfoFromQB.
        ''' </summary>
        Public Function GetBuildAssembliesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingBuildAssemblyDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyInfoFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetBuildAssembliesFromRALRIREN2SP
            Return MyBase.Channel.GetBuildAssembliesFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingBuildAssemblyDate)
        End Function
        
        Public Function GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB) Implements ZaltaNex.RALRIREN.ICISM_V0001_001_SP.GetDeletedBuildAssemblyHeadersFromRALRIREN2SP
            ' Deleted build assemblies come back as BuildAssemblyHeaderFromQB, not the
            ' BuildAssemblyInfoFromQB type that the live read returns, so the two results need
            ' separate handling.
            Return MyBase.Channel.GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
    End Class
    
End Namespace
