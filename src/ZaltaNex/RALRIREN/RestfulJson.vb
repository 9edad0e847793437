' Declares the WCF service contract that a client channel uses to reach a remote sync service,
' with each call sent as a request and answered by a reply. There are nineteen operations: a
' company settings lookup, a referral record write, a parent customer ID lookup, and, for
' customers, items, payment terms, price levels, sales reps, ship methods, sales transactions and
' sales orders, a pair of queries. One query in each pair filters by creation or modification
' dates and the other by deletion date. Every query except the parent lookup pages its result with
' PageNumber and BlockSize. All nineteen declare the same RALRIRENException fault and take every
' argument as a String.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The contract namespace here is the prefix of every Action below and the namespace of the
    ''' request and response wrapper elements. Clients must name the contract "RALRIREN.RestfulJson"
    ''' in the endpoint configuration, because ConfigurationName replaces the interface's CLR name
    ''' for config lookup. No Name is set on the contract, so the interface name RestfulJson is the
    ''' contract name and appears as the path segment in each Action; renaming the interface changes
    ''' what config and the server see only through those strings.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://www.crikitsyncmanager.com/2015/06", ConfigurationName:="RALRIREN.RestfulJson")>  _
    Public Interface RestfulJson
        
        ''' <summary>
        ''' The fault namespace is the data contract namespace of the server, not the service
        ''' namespace above. Both must stay as they are, or a server fault arrives as an untyped
        ''' FaultException and catch blocks for FaultException(Of RALRIRENException) no longer fire.
        ''' This credential parameter is named CompanyPW, while every other operation uses CISMPW.
        ''' Parameter names become element names in the message, so renaming either side breaks the
        ''' call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsJson(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' This is a Sub, but it is not marked one-way. The caller still waits for a reply and can
        ''' receive a RALRIRENException fault. It takes no company or partner credentials, unlike every
        ''' other operation here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Sub CreateReferralSourceRecordJson(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String)
        
        ''' <summary>
        ''' No OperationContract Name is set here, so the operation name, and with it the request
        ''' wrapper element, is the method name even though the Action is explicit. Renaming the
        ''' method therefore breaks the call. The Action string is split with &amp; only to fit the
        ''' line; the joined constant ends in the method name. PageNumber, BlockSize, the four date
        ''' filters and CustomerListID are all sent as text, so nothing on this side checks that
        ''' they parse as numbers or dates.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfu"& _ 
            "lJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfu"& _ 
            "lJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfu"& _ 
            "lJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB)
        
        ''' <summary>
        ''' The Action path reads "GetParentCustomerListIDFromCISM2SPRestfulJson" while the method
        ''' is named with RALRIREN. The server dispatches on the Action, so that string must keep
        ''' matching the server and not the method name, while the wrapper element still follows the
        ''' method name. Unlike the other queries, this one takes no paging arguments and returns
        ''' one String rather than a list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromCIS"& _ 
            "M2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromCIS"& _ 
            "M2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromCIS"& _ 
            "M2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String
        
        ''' <summary>
        ''' The result is a list of CustomerFromQB, not the CustomerInfoFromQB returned by the
        ''' customer info query. A caller that combines active and deleted customers must map
        ''' between the two types. A single DeletedDT filter replaces the four date filters of the
        ''' info query, and paging works through the same PageNumber and BlockSize text arguments.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRes"& _ 
            "tfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRes"& _ 
            "tfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRes"& _ 
            "tfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)
        
        ''' <summary>
        ''' With twenty-two String parameters, this is the widest call in the contract. The eleven
        ''' Include arguments each stand for one item kind and travel as separate named elements.
        ''' Their accepted values are not visible in this contract, so a misspelled value goes out
        ''' unchecked and any rejection arrives as a RALRIRENException fault or as an unexpected
        ''' result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJso"& _ 
            "n", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJso"& _ 
            "nResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJso"& _ 
            "nRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB)
        
        ''' <summary>
        ''' Deleted items come back as ItemFromQB rather than the ItemInfoFromQB of the item info
        ''' query, in the same way that deleted customers use a separate type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfu"& _ 
            "lJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfu"& _ 
            "lJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfu"& _ 
            "lJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)
        
        ''' <summary>
        ''' The first date filter is named CreatedInQBDT here, while the customer and item queries
        ''' call it CreateDT. Since parameter names become element names, the two spellings cannot
        ''' be unified on this side alone. The element type PaymentTermFromQB is also the one
        ''' returned by the deleted payment terms query.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestful"& _ 
            "Json", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestful"& _ 
            "JsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestful"& _ 
            "JsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Active and deleted payment terms share the PaymentTermFromQB element type. A list's type
        ''' alone does not show which query produced it, so callers must track that themselves.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2S"& _ 
            "PRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2S"& _ 
            "PRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2S"& _ 
            "PRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Price levels follow the customer and item pattern: this query returns
        ''' PriceLevelInfoFromQB, while its deleted counterpart returns the separate
        ''' PriceLevelFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfu"& _ 
            "lJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfu"& _ 
            "lJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfu"& _ 
            "lJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB)
        
        ''' <summary>
        ''' This query takes the same seven arguments as the other deleted queries, with the single
        ''' date filter named DeletedDT, and returns PriceLevelFromQB elements.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRe"& _ 
            "stfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRe"& _ 
            "stfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRe"& _ 
            "stfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)
        
        ''' <summary>
        ''' The element type SalesRepFromQB is shared with the deleted sales reps query, as with
        ''' payment terms and ship methods. Any change to that type affects both result lists.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJso"& _ 
            "n", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJso"& _ 
            "nResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJso"& _ 
            "nRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' Deleted sales reps come back in the same SalesRepFromQB shape as active ones, paged by
        ''' PageNumber and BlockSize and filtered by DeletedDT.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRest"& _ 
            "fulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRest"& _ 
            "fulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRest"& _ 
            "fulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' Like the sales rep query, this one takes four date filters and a single ListID filter,
        ''' and its ShipMethodFromQB element type is reused for deleted ship methods.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJs"& _ 
            "on", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJs"& _ 
            "onResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJs"& _ 
            "onRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' This query returns the same ShipMethodFromQB type as the active ship method query, so
        ''' only the chosen operation distinguishes deleted entries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRe"& _ 
            "stfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRe"& _ 
            "stfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRe"& _ 
            "stfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' Beyond the common filters, this query adds HeaderTxnID, TxnType and
        ''' StartingTransactionDate, for thirteen arguments in all. Its result type is
        ''' SalesTransactionInfoFromQB, while the deleted counterpart returns only
        ''' SalesTransactionHeaderFromQB entries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRe"& _ 
            "stfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRe"& _ 
            "stfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRe"& _ 
            "stfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB)
        
        ''' <summary>
        ''' The deletion filter here is named DeletedInQBDT, not DeletedDT as in the customer, item,
        ''' payment term, price level, sales rep and ship method queries. Code that builds these
        ''' calls from a shared argument set must use the per-operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeaders"& _ 
            "FromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeaders"& _ 
            "FromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeaders"& _ 
            "FromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Unlike the sales transaction query, this one has no TxnType argument, and its start
        ''' filter is named StartingOrderDate. That gives twelve arguments, and the result uses
        ''' SalesOrderInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfu"& _ 
            "lJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfu"& _ 
            "lJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfu"& _ 
            "lJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB)
        
        ''' <summary>
        ''' As with the parent customer lookup, the Action path reads "FromCISM2SP" where the method
        ''' name has RALRIREN, so this string must follow the server and not the method. Like
        ''' deleted sales transactions, it filters on DeletedInQBDT and returns header records, here
        ''' of type SalesOrderHeaderFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromCI"& _ 
            "SM2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromCI"& _ 
            "SM2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromCI"& _ 
            "SM2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)
    End Interface
    
End Namespace
