' Two WCF client proxies expose the RALRIREN service to the rest of the program: one over the
' RestfulXML contract and one over the RestfulJson contract. Each class inherits ClientBase, whose
' constructors pick the endpoint either from configuration or from an explicit binding and
' address. Every operation passes its arguments unchanged to MyBase.Channel and returns whatever
' the channel deserializes, with no local validation, caching or retry. The only state a client
' holds is the channel that ClientBase builds on first use, so company and partner credentials
' travel as parameters on every call. The XML client also carries maintenance and change-feed
' operations that the JSON client does not declare.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over every member of this class, so stepping
    ''' into a call lands after it returns. To see what went over the wire, break in the caller or
    ''' use WCF tracing. The class is a thin adapter: it both inherits ClientBase for the plumbing
    ''' and implements RestfulXML so callers can hold it through the interface.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RestfulXMLClient
        Inherits System.ServiceModel.ClientBase(Of ZaltaNex.RALRIREN.RestfulXML)
        Implements ZaltaNex.RALRIREN.RestfulXML
        
        ''' <summary>
        ''' With no arguments, ClientBase looks in the application configuration for the client
        ''' endpoint bound to the RestfulXML contract. It throws InvalidOperationException when it
        ''' finds none, or more than one that could match. Use the named overloads once a second
        ''' endpoint for this contract is added.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the client endpoint element whose name equals endpointConfigurationName, taking
        ''' binding, address and behaviors from that element. A name missing from configuration
        ''' fails here at construction, not at the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint's binding and behaviors but replaces its address with
        ''' remoteAddress. The string must parse as an absolute URI or construction throws.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but the caller supplies a ready EndpointAddress, which can
        ''' also carry identity or headers that a plain URI string cannot.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all: the binding and address are given in code. The
        ''' binding must suit the address scheme and the service's message format, or the first call
        ''' fails rather than this constructor.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Returns a Date, the only scalar non-string result in this class; the channel
        ''' deserializes it from the reply. Its Kind and time zone follow from that deserialization,
        ''' so compare it with local times only after checking Kind.
        ''' </summary>
        Public Function GetRALRIRENServerCurrentDateTimeXml() As Date Implements ZaltaNex.RALRIREN.RestfulXML.GetRALRIRENServerCurrentDateTimeXml
            Return MyBase.Channel.GetRALRIRENServerCurrentDateTimeXml
        End Function
        
        ''' <summary>
        ''' A Sub, so nothing comes back to the caller. Transport or service faults still surface as
        ''' exceptions from the channel call. Each of the five values, including CreatedACookie, is
        ''' sent as text exactly as given.
        ''' </summary>
        Public Sub CreateReferralSourceRecordXml(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String) Implements ZaltaNex.RALRIREN.RestfulXML.CreateReferralSourceRecordXml
            MyBase.Channel.CreateReferralSourceRecordXml(ReferralCode, Referrer, ReferringIP, Notes, CreatedACookie)
        End Sub
        
        ''' <summary>
        ''' Takes no parameters and no credentials, unlike the company-scoped calls below. The
        ''' returned string is handed back as is, for the caller to interpret.
        ''' </summary>
        Public Function AlertIfSyncingNotWorkingXml() As String Implements ZaltaNex.RALRIREN.RestfulXML.AlertIfSyncingNotWorkingXml
            Return MyBase.Channel.AlertIfSyncingNotWorkingXml
        End Function
        
        ''' <summary>
        ''' BeginDateSent2RALRIRENFromSP is sent as a string, so its date format is whatever the
        ''' service accepts; nothing here parses or checks it. The result is the service's reply
        ''' text, not a status code, so success must be read from its content.
        ''' </summary>
        Public Function ResetSPChangesXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal BeginDateSent2RALRIRENFromSP As String) As String Implements ZaltaNex.RALRIREN.RestfulXML.ResetSPChangesXml
            Return MyBase.Channel.ResetSPChangesXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW, BeginDateSent2RALRIRENFromSP)
        End Function
        
        ''' <summary>
        ''' Takes the same four credentials as GetCompanySettingsXml and returns the service's reply
        ''' string unchanged. The client adds no confirmation step before forwarding the call.
        ''' </summary>
        Public Function DeleteTestCompanyDataXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As String Implements ZaltaNex.RALRIREN.RestfulXML.DeleteTestCompanyDataXml
            Return MyBase.Channel.DeleteTestCompanyDataXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' The settings reads use CompanyPW, while the list reads below use a parameter named
        ''' CISMPW in the same position. Both go out as the second argument, so callers may need to
        ''' supply the same or different secrets depending on what the service expects.
        ''' </summary>
        Public Function GetCompanySettingsXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.RestfulXML.GetCompanySettingsXml
            Return MyBase.Channel.GetCompanySettingsXml(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' This is the pattern for the list reads. Credentials come first, then PageNumber and
        ''' BlockSize, then four date filters and an optional list ID, all as strings. Because every
        ''' parameter is a String, Option Strict cannot catch two swapped arguments. For example,
        ''' passing BlockSize "100" where PageNumber goes sends page "100" without any error.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetCustomerInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Returns a single string rather than a list and takes no paging arguments, because it
        ''' asks about one customer identified by CustomerListID.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ZaltaNex.RALRIREN.RestfulXML.GetParentCustomerListIDFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' The deletion feed returns CustomerFromQB, not the CustomerInfoFromQB type of the live
        ''' read above. Code that merges live and deleted customers must map between the two types.
        ''' The only filter besides paging is DeletedDT.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedCustomersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' The eleven Include flags are strings, not Booleans, and are forwarded in declaration
        ''' order from IncludeInventory to IncludeSubtotal. Their accepted values are decided by the
        ''' service. The first date filter is named CreateDT here and in the customer read, but
        ''' CreatedInQBDT in the other reads; it sits in the same position in each.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetItemInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' As with customers, the deleted-items feed returns ItemFromQB rather than the
        ''' ItemInfoFromQB returned by the live read.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedItemsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Unlike customers and items, payment terms use PaymentTermFromQB for both the live read
        ''' and the deletion feed, so one mapping covers both.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetPaymentTermsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Returns the same PaymentTermFromQB type as GetPaymentTermsFromRALRIREN2SPRestfulXml.
        ''' Deleted rows are therefore distinguishable only by which call produced them, not by
        ''' their type.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Live price levels come back as PriceLevelInfoFromQB, while the deletion feed below uses
        ''' PriceLevelFromQB.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetPriceLevelInfoFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Paged by PageNumber and BlockSize and filtered by DeletedDT alone, like every other
        ''' deletion feed in this class.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Sales reps share SalesRepFromQB between this read and the deletion feed that follows.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetSalesRepsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        ''' <summary>
        ''' Returns SalesRepFromQB, the same element type as the live sales-rep read.
        ''' </summary>
        Public Function GetDeletedSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedSalesRepsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Ship methods share ShipMethodFromQB between the live read and the deletion feed.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetShipMethodsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        ''' <summary>
        ''' Returns ShipMethodFromQB, the same element type as
        ''' GetShipMethodsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        Public Function GetDeletedShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedShipMethodsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Adds TxnType and StartingTransactionDate after HeaderTxnID, making thirteen string
        ''' arguments. The extra filters sit after the list-ID slot, so code written against the
        ''' simpler reads must not stop at HeaderTxnID.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetSalesTransactionsFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' Unlike the other reads, this call is keyed by SyncID rather than date filters, and its
        ''' name says RALRIREN2QB, not RALRIREN2SP. It returns TableChangesFromSP records, and only the XML
        ''' client has it.
        ''' </summary>
        Public Function GetSalesTransactionChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP) Implements ZaltaNex.RALRIREN.RestfulXML.GetSalesTransactionChangesFromRALRIREN2QBRestfulXml
            ' SyncID, PageNumber and BlockSize are forwarded as text in that order, after the four
            ' credential arguments.
            Return MyBase.Channel.GetSalesTransactionChangesFromRALRIREN2QBRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' The filter is named DeletedInQBDT rather than DeletedDT, but it takes the same last
        ''' position. The result holds SalesTransactionHeaderFromQB entries, not the
        ''' SalesTransactionInfoFromQB of the live read.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Like the sales-transaction read, but with StartingOrderDate in place of TxnType and
        ''' StartingTransactionDate. The argument count is twelve, not thirteen.
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetSalesOrdersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Keyed by SyncID rather than date filters, as with the sales-transaction change feed
        ''' above. It is likewise declared only on the XML client and returns
        ''' SalesOrderTableChangesFromSP records.
        ''' </summary>
        Public Function GetSalesOrderChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP) Implements ZaltaNex.RALRIREN.RestfulXML.GetSalesOrderChangesFromRALRIREN2QBRestfulXml
            Return MyBase.Channel.GetSalesOrderChangesFromRALRIREN2QBRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, SyncID)
        End Function
        
        ''' <summary>
        ''' Filtered by DeletedInQBDT and returns SalesOrderHeaderFromQB. This parallels the
        ''' sales-transaction deletion feed.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB) Implements ZaltaNex.RALRIREN.RestfulXML.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
    End Class
    
    ''' <summary>
    ''' Mirrors RestfulXMLClient over the RestfulJson contract; each method forwards to the channel
    ''' in the same way. It has no server-time, sync-alert, reset, test-data-deletion or change-feed
    ''' operations, so callers that need those must use the XML client.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class RestfulJsonClient
        Inherits System.ServiceModel.ClientBase(Of ZaltaNex.RALRIREN.RestfulJson)
        Implements ZaltaNex.RALRIREN.RestfulJson
        
        ''' <summary>
        ''' Resolves the single configured client endpoint for the RestfulJson contract, which is a
        ''' separate endpoint from the XML one. Configuration therefore needs an entry for each
        ''' contract that is used.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks the named endpoint element for the RestfulJson contract. A name that belongs to a
        ''' RestfulXML endpoint does not match this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding and behaviors and replaces only its address with the
        ''' URI in remoteAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Like the string overload, but takes a prepared EndpointAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code. The binding must produce the JSON message format the
        ''' service expects for this contract.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same four credentials and same RALRIRENCompanyInfo result type as the XML settings read.
        ''' The two clients therefore return interchangeable settings objects.
        ''' </summary>
        Public Function GetCompanySettingsJson(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo Implements ZaltaNex.RALRIREN.RestfulJson.GetCompanySettingsJson
            Return MyBase.Channel.GetCompanySettingsJson(RALRIRENCompanyID, CompanyPW, SoftwarePartnerID, SPPW)
        End Function
        
        ''' <summary>
        ''' Returns nothing to the caller; faults still arrive as exceptions from the channel call.
        ''' </summary>
        Public Sub CreateReferralSourceRecordJson(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String) Implements ZaltaNex.RALRIREN.RestfulJson.CreateReferralSourceRecordJson
            MyBase.Channel.CreateReferralSourceRecordJson(ReferralCode, Referrer, ReferringIP, Notes, CreatedACookie)
        End Sub
        
        ''' <summary>
        ''' Same argument order as the XML customer read, so the positional warning there applies
        ''' here too: all eleven values are strings and a swap compiles silently.
        ''' </summary>
        Public Function GetCustomerInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetCustomerInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetCustomerInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Returns one string for the customer identified by CustomerListID, with no paging.
        ''' </summary>
        Public Function GetParentCustomerListIDFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String Implements ZaltaNex.RALRIREN.RestfulJson.GetParentCustomerListIDFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetParentCustomerListIDFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, CustomerListID)
        End Function
        
        ''' <summary>
        ''' Returns CustomerFromQB, not the CustomerInfoFromQB type of the live customer read.
        ''' </summary>
        Public Function GetDeletedCustomersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedCustomersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedCustomersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' The Include flags are forwarded as strings in the same order as on the XML client, from
        ''' IncludeInventory through IncludeSubtotal.
        ''' </summary>
        Public Function GetItemInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetItemInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetItemInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreateDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ItemListID, IncludeInventory, IncludeNonInventory, IncludeService, IncludeDiscount, IncludeOtherCharge, IncludeAssembly, IncludeGroup, IncludePayment, IncludeSalesTaxItem, IncludeSalesTaxGroup, IncludeSubtotal)
        End Function
        
        ''' <summary>
        ''' Returns ItemFromQB, a different element type from the live item read's ItemInfoFromQB.
        ''' </summary>
        Public Function GetDeletedItemsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedItemsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedItemsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' The first date filter here is CreatedInQBDT, in the same position that the customer and
        ''' item reads call CreateDT.
        ''' </summary>
        Public Function GetPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetPaymentTermsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetPaymentTermsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PaymentTermListID)
        End Function
        
        ''' <summary>
        ''' Returns PaymentTermFromQB, the same element type as the live payment-term read.
        ''' </summary>
        Public Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Live price levels are PriceLevelInfoFromQB; the deletion feed that follows returns
        ''' PriceLevelFromQB.
        ''' </summary>
        Public Function GetPriceLevelInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetPriceLevelInfoFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetPriceLevelInfoFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, PriceLevelListID)
        End Function
        
        ''' <summary>
        ''' Filtered by DeletedDT only, after PageNumber and BlockSize.
        ''' </summary>
        Public Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Uses SalesRepFromQB, the type also returned by the deleted-sales-rep feed.
        ''' </summary>
        Public Function GetSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetSalesRepsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesRepsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, SalesRepListID)
        End Function
        
        ''' <summary>
        ''' Returns SalesRepFromQB, matching the live sales-rep read.
        ''' </summary>
        Public Function GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedSalesRepsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Uses ShipMethodFromQB, matching the deleted-ship-method feed.
        ''' </summary>
        Public Function GetShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetShipMethodsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetShipMethodsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, ShipMethodListID)
        End Function
        
        ''' <summary>
        ''' Returns ShipMethodFromQB, the same type as the live read.
        ''' </summary>
        Public Function GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedShipMethodsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedDT)
        End Function
        
        ''' <summary>
        ''' Thirteen string arguments: TxnType and StartingTransactionDate follow HeaderTxnID, as on
        ''' the XML client.
        ''' </summary>
        Public Function GetSalesTransactionsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetSalesTransactionsFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesTransactionsFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, TxnType, StartingTransactionDate)
        End Function
        
        ''' <summary>
        ''' DeletedInQBDT goes in the last position; the result holds SalesTransactionHeaderFromQB
        ''' entries.
        ''' </summary>
        Public Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
        
        ''' <summary>
        ''' Twelve arguments, ending with HeaderTxnID and StartingOrderDate.
        ''' </summary>
        Public Function GetSalesOrdersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetSalesOrdersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetSalesOrdersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, CreatedInQBDT, ModifiedInQBDT, CreatedInCISMDT, ModifiedInCISMDT, HeaderTxnID, StartingOrderDate)
        End Function
        
        ''' <summary>
        ''' Returns SalesOrderHeaderFromQB, filtered by DeletedInQBDT after the paging arguments.
        ''' </summary>
        Public Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB) Implements ZaltaNex.RALRIREN.RestfulJson.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson
            Return MyBase.Channel.GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(RALRIRENCompanyID, CISMPW, SoftwarePartnerID, SPPW, PageNumber, BlockSize, DeletedInQBDT)
        End Function
    End Class
End Namespace
