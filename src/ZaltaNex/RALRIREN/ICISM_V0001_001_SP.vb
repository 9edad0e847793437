' Declares the WCF client contract for a remote service that moves company, customer, item,
' pricing, order and transaction records between the service and a software partner. Three
' company-level calls look up or create a RALRIRENCompanyInfo. The rest take the company ID,
' CISMPW, SoftwarePartnerID and SPPW on every call. They fall into four groups: paged pulls ending
' in FromRALRIREN2SP, deleted-record pulls filtered by one date, Update…FromSP2RALRIREN pushes
' that send a change list and get a list of the same type back, and lookups ending in
' FromSP2RALRIRENRecord that turn an Integer key into a String. The interface holds no state and
' imposes no call order.
Imports System
Imports System.Runtime.Serialization
Imports System.ServiceModel


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' A caller reaches these operations through a channel or client proxy built for this
    ''' interface. The endpoint entry in configuration must name the contract as
    ''' RALRIREN.ICISM_V0001_001_SP, the ConfigurationName, not by the VB namespace path. The
    ''' contract Namespace is combined with each operation name into the Action strings below. The
    ''' service dispatches on those literal strings, so editing the namespace, an operation name or
    ''' an Action by hand changes the message the service receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://www.partnerhub.example/2015/06", ConfigurationName:="RALRIREN.ICISM_V0001_001_SP")>  _
    Public Interface ICISM_V0001_001_SP
        
        ''' <summary>
        ''' This and the next two company-level operations name the password CompanyPW, while every
        ''' other operation uses CISMPW. A parameter's name becomes its element name in the request,
        ''' so aligning the names would change the message the service receives. A fault the service
        ''' declares as RALRIRENException reaches the caller as FaultException(Of RALRIRENException). Any
        ''' undeclared fault arrives as a plain FaultException, and a transport failure or timeout
        ''' arrives as a CommunicationException or TimeoutException. The typed catch only fires if
        ''' the fault's Name and Namespace match the detail element the service writes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettings", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettingsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettingsRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettings(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ResetVariables As Boolean) As RALRIRENCompanyInfo
        
        ''' <summary>
        ''' This looks up the same RALRIRENCompanyInfo as GetCompanySettings, but is keyed by a
        ''' UserName string rather than the Integer RALRIRENCompanyID. It has no ResetVariables
        ''' flag, so the caller cannot ask for that reset through this route. It takes four
        ''' parameters, against five for GetCompanySettings, so the two calls cannot share an
        ''' argument list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserName", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserNameResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserNameRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsByUserName(ByVal UserName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As RALRIRENCompanyInfo
        
        ''' <summary>
        ''' This takes CompanyName in addition to the user name and password, and returns the same
        ''' RALRIRENCompanyInfo type as the two settings lookups.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompany", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompanyResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompanyRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function CreateNewRALRIRENCompany(ByVal UserName As String, ByVal CompanyName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As RALRIRENCompanyInfo
        
        ''' <summary>
        ''' The four Date filters are non-nullable value types, so a value is sent for each one.
        ''' Passing Nothing sends the Date default, midnight on 1 January 0001, and what that value
        ''' means is decided by the service. Because four Date parameters sit side by side, swapping
        ''' two compiles without warning. Named arguments such as CreatedInCISMDT:=… guard against
        ''' that. The fault Action ends in CISMExceptionFault rather than RALRIRENExceptionFault, so
        ''' it has to be copied as written and not rebuilt from the operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerInfoFromQB)
        
        ''' <summary>
        ''' Unlike its siblings, this operation names its first two date filters CreatedDT and
        ''' ModifiedDT. Code that copies arguments by name from GetCustomerInfoFromRALRIREN2SP has to
        ''' map these two by hand, because the element names differ.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedDT As Date, ByVal ModifiedDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerFromQB)
        
        ''' <summary>
        ''' This is a single-record lookup: no PageNumber, BlockSize or date filters, and the reply
        ''' is one String rather than a list. It takes the child's CustomerListID and returns the
        ''' parent's. The same String-typed ListID also filters the paged customer pulls, so the
        ''' result can be passed straight back into their CustomerListID parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CustomerListID As String) As String
        
        ''' <summary>
        ''' Deleted customers take a single DeletedDT filter in place of the four created and
        ''' modified dates. They come back as CustomerFromQB, the type GetCustomersFromRALRIREN2SP
        ''' returns for live records. A caller merging both pulls has to track which call each
        ''' record came from, because the shared type cannot show it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of CustomerFromQB)
        
        ''' <summary>
        ''' The change list goes out serialized and the reply is a new, separately deserialized
        ''' List(Of CustomerChangesFromSP). The objects the caller passed in are not updated in
        ''' place, so whatever the service writes into the records must be read from the returned
        ''' list. There is no paging here: the whole list travels in one message, so its size is
        ''' bounded by the binding's message size limits.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of CustomerChangesFromSP)) As System.Collections.Generic.List(Of CustomerChangesFromSP)
        
        ''' <summary>
        ''' This maps one Integer key, CCFSP_ID, to a String and returns nothing else. The
        ''' Integer-in, String-out shape matches the contact, note, payment, sales transaction and
        ''' sales order lookups in this contract. Only the parameter name differs between them, and
        ''' that name becomes the request element, so the lookups are not interchangeable even
        ''' though their signatures line up.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' This works like UpdateCustomersFromSP2RALRIREN, but for CustomerContactChangesFromSP.
        ''' The returned list is a fresh deserialized copy, not the list passed in. Its fault Action
        ''' follows the UpdateCustomerContactsFromSP2CISMCISMExceptionFault form, which differs from
        ''' the operation's own Action stem, so it has to be kept literal.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerContactsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal contacts As System.Collections.Generic.List(Of CustomerContactChangesFromSP)) As System.Collections.Generic.List(Of CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' This is the contact counterpart of GetCustomerIDFromSP2RALRIRENRecord. The key parameter
        ''' is CCCFSP_ID, with three C's, against CCFSP_ID for customers. Because the element name
        ''' comes from the parameter name, a key sent under the wrong name arrives under an element
        ''' the service does not read for this operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' This pushes CustomerNoteChangesFromSP records and returns a list of the same type. As
        ''' with the other Update calls, results are read from the reply and not from the list
        ''' passed in. An empty list is still a valid argument and is sent as an empty collection.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerNotesFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal notes As System.Collections.Generic.List(Of CustomerNoteChangesFromSP)) As System.Collections.Generic.List(Of CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' This lookup takes CNCFSP_ID and returns a String. It pairs with
        ''' UpdateCustomerNotesFromSP2RALRIREN in the same way the customer and contact lookups pair
        ''' with their Update calls: it takes an Integer key and returns the service's String
        ''' identifier for that record.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CNCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' This has the same eleven-parameter shape as GetCustomerInfoFromRALRIREN2SP, including
        ''' the CustomerListID filter, but returns ShipToAddressFromQB. With identical signatures
        ''' across the customer-related pulls, calling the wrong one still compiles and only the
        ''' element type of the returned list shows the mistake.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipToAddressesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ShipToAddressFromQB)
        
        ''' <summary>
        ''' Customer contacts are pulled with the standard paging, four date filters and
        ''' CustomerListID. They return CustomerContactFromQB. The customer contact changes accepted
        ''' by UpdateCustomerContactsFromSP2RALRIREN are a separate type,
        ''' CustomerContactChangesFromSP, so records read here need mapping before they can be
        ''' pushed back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerContactFromQB)
        
        ''' <summary>
        ''' This pulls CustomerCustomFieldFromQB rows with the same paging, date filters and
        ''' CustomerListID as the other customer pulls. A custom-field row carries no paging state
        ''' of its own: fetching further rows means repeating the call with the next PageNumber and
        ''' the same filters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of CustomerCustomFieldFromQB)
        
        ''' <summary>
        ''' Unlike the customer pulls, this takes no ListID filter: only the credentials,
        ''' PageNumber, BlockSize and the four date filters, ten parameters in all. Supplying a
        ''' CustomerListID here does not compile, since no such parameter exists.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of CustomerTypeFromQB)
        
        ''' <summary>
        ''' Job types use the same ten-parameter, unfiltered shape as
        ''' GetCustomerTypesFromRALRIREN2SP and return JobTypeFromQB. The two calls differ only in
        ''' name, Action and result type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetJobTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of JobTypeFromQB)
        
        ''' <summary>
        ''' This is the widest call in the contract at 22 parameters: four credentials, two paging
        ''' values, four dates, ItemListID and eleven Include flags from IncludeInventory through
        ''' IncludeSubtotal. Each flag is a non-nullable Boolean, so every one is sent, and an
        ''' omitted value cannot be told apart from False. Named arguments keep the eleven flags
        ''' from being shifted out of place, since a positional slip between two Booleans compiles
        ''' silently.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal IncludeInventory As Boolean, ByVal IncludeNonInventory As Boolean, ByVal IncludeService As Boolean, ByVal IncludeDiscount As Boolean, ByVal IncludeOtherCharge As Boolean, ByVal IncludeAssembly As Boolean, ByVal IncludeGroup As Boolean, ByVal IncludePayment As Boolean, ByVal IncludeSalesTaxItem As Boolean, ByVal IncludeSalesTaxGroup As Boolean, ByVal IncludeSubtotal As Boolean) As System.Collections.Generic.List(Of ItemInfoFromQB)
        
        ''' <summary>
        ''' Type is a VB keyword, so the parameter is written [Type]. Its request element is still
        ''' named Type. This String replaces the eleven Include flags of GetItemInfoFromRALRIREN2SP,
        ''' and it returns ItemFromQB rather than ItemInfoFromQB, so the two item pulls need
        ''' separate mappings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal [Type] As String) As System.Collections.Generic.List(Of ItemFromQB)
        
        ''' <summary>
        ''' Inventory sites take no ListID filter and return InventorySiteFromQB. The signature is
        ''' the same ten-parameter shape as the customer and job type pulls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetInventorySitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of InventorySiteFromQB)
        
        ''' <summary>
        ''' Item sites share the ten-parameter, unfiltered shape of GetInventorySitesFromRALRIREN2SP
        ''' but return ItemSiteFromQB. There is no ItemListID parameter, so narrowing to one item
        ''' has to happen on the caller's side after the page arrives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemSitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ItemSiteFromQB)
        
        ''' <summary>
        ''' This follows the customer custom-field pull but filters by ItemListID instead of
        ''' CustomerListID and returns ItemCustomFieldFromQB. Both filters are Strings in the
        ''' eleventh position, so a ListID of the wrong kind compiles without complaint.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String) As System.Collections.Generic.List(Of ItemCustomFieldFromQB)
        
        ''' <summary>
        ''' Deleted items arrive as ItemFromQB, the same type GetItemsFromRALRIREN2SP returns. A record
        ''' by itself does not show whether it is live or deleted, so the results of the two calls
        ''' must be kept apart.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ItemFromQB)
        
        ''' <summary>
        ''' Payment changes are pushed as PaymentChangesFromSP, and a list of the same type returns.
        ''' The parameter is named changes here, where the customer calls use custs, contacts or
        ''' notes. Callers using named arguments must match each operation's own name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePaymentsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of PaymentChangesFromSP)) As System.Collections.Generic.List(Of PaymentChangesFromSP)
        
        ''' <summary>
        ''' This turns the Integer PFSP_ID into a String. It is the payment counterpart of the
        ''' customer lookup, with the same credentials and return type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Payment terms are pulled with the standard paging and date filters, plus a
        ''' PaymentTermListID filter. They return PaymentTermFromQB, the same type the deleted-terms
        ''' pull returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of PaymentTermFromQB)
        
        ''' <summary>
        ''' Deleted payment terms use the single DeletedDT filter and come back as
        ''' PaymentTermFromQB, the same type as live terms. The record type alone cannot separate
        ''' live from deleted, so the source call has to be tracked.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of PaymentTermFromQB)
        
        ''' <summary>
        ''' This returns PriceLevelInfoFromQB filtered by PriceLevelListID. The same eleven
        ''' parameters feed GetPriceLevelsFromRALRIREN2SP and GetPriceLevelPerItemsFromRALRIREN2SP,
        ''' so one argument set can be reused across all three. The result types differ and each
        ''' needs its own mapping.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelInfoFromQB)
        
        ''' <summary>
        ''' This has the same parameters as GetPriceLevelInfoFromRALRIREN2SP, but returns
        ''' PriceLevelFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelFromQB)
        
        ''' <summary>
        ''' Despite its name, this is filtered by PriceLevelListID, not by an item ListID, and
        ''' returns PriceLevelPerItemFromQB. Paging and date filters work as in the other pulls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelPerItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of PriceLevelPerItemFromQB)
        
        ''' <summary>
        ''' Deleted price levels return PriceLevelFromQB, the same type as
        ''' GetPriceLevelsFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of PriceLevelFromQB)
        
        ''' <summary>
        ''' Besides the four non-nullable Date filters, this takes StartingOrderDate as Nullable(Of
        ''' Date). That parameter alone can be passed as Nothing, which is distinct from any real
        ''' date. HeaderTxnID is a String filter where the list pulls use a ListID. The result is
        ''' PurchaseOrderInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPurchaseOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of PurchaseOrderInfoFromQB)
        
        ''' <summary>
        ''' The deleted filter is named DeletedInQBDT here, not DeletedDT as in the customer, item
        ''' and list pulls, so named-argument calls must use this spelling. Deleted purchase orders
        ''' return PurchaseOrderHeaderFromQB, a different type from the PurchaseOrderInfoFromQB of
        ''' the live pull.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of PurchaseOrderHeaderFromQB)
        
        ''' <summary>
        ''' Units of measure are filtered by UOMSetListID and return UOMInfoFromQB. The parameter
        ''' list otherwise matches the other ListID-filtered pulls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetUOMInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal UOMSetListID As String) As System.Collections.Generic.List(Of UOMInfoFromQB)
        
        ''' <summary>
        ''' Deleted units of measure come back as UOMSetFromQB, not as the UOMInfoFromQB returned by
        ''' GetUOMInfoFromRALRIREN2SP. Code handling both pulls needs a separate mapping for each type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedUOMsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of UOMSetFromQB)
        
        ''' <summary>
        ''' Sales reps take a SalesRepListID filter and return SalesRepFromQB. That type is shared
        ''' with GetDeletedSalesRepsFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of SalesRepFromQB)
        
        ''' <summary>
        ''' Deleted sales reps come back as SalesRepFromQB, the same type as live ones, and are
        ''' filtered only by DeletedDT. Which call produced a record is the only way to tell them
        ''' apart.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of SalesRepFromQB)
        
        ''' <summary>
        ''' Ship methods take a ShipMethodListID filter and return ShipMethodFromQB. That is the
        ''' same type the deleted-ship-method pull returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ShipMethodFromQB)
        
        ''' <summary>
        ''' Deleted ship methods use DeletedDT and return ShipMethodFromQB, matching the live pull's
        ''' type. The caller has to keep the two result lists separate.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ShipMethodFromQB)
        
        ''' <summary>
        ''' This has thirteen parameters. After the usual paging and dates it takes HeaderTxnID, a
        ''' TxnType String and StartingTransactionDate as Nullable(Of Date). Only that last date can
        ''' be Nothing. TxnType is a free String in the contract, so the values the service accepts
        ''' are not checked on the client.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of SalesTransactionInfoFromQB)
        
        ''' <summary>
        ''' Linked transactions take HeaderTxnID and TxnType like
        ''' GetSalesTransactionsFromRALRIREN2SP, but have no StartingTransactionDate. The
        ''' twelve-parameter list therefore ends at TxnType, and the result is
        ''' SalesTransactionLinkedTransactionFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of SalesTransactionLinkedTransactionFromQB)
        
        ''' <summary>
        ''' Headers use the same twelve parameters as the linked-transaction pull, ending with
        ''' HeaderTxnID and TxnType. They return SalesTransactionHeaderFromQB, which the
        ''' deleted-header pull shares.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Header custom fields drop the TxnType filter and take only HeaderTxnID after the dates,
        ''' eleven parameters in all. Filtering by transaction type here has to be done on the
        ''' caller's side.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Lines take the same eleven parameters as the header custom fields, filtered by
        ''' HeaderTxnID without TxnType. They return SalesTransactionLineFromQB, so the lines of one
        ''' transaction are fetched by passing that header's TxnID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionLineFromQB)
        
        ''' <summary>
        ''' Line custom fields match the lines call in shape: HeaderTxnID filter, no TxnType. They
        ''' return SalesTransactionLineCustomFieldFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesTransactionLineCustomFieldFromQB)
        
        ''' <summary>
        ''' Deleted sales transaction headers use the same type as live ones from
        ''' GetSalesTransactionHeadersFromRALRIREN2SP. Which call produced a record is the only thing
        ''' that tells the two apart.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Sales transaction changes go out as SalesTransactionTableChangesFromSP, and a separately
        ''' deserialized list of the same type comes back. Data the service fills in must be read
        ''' from the reply, not from the objects sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesTransactionsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP)) As System.Collections.Generic.List(Of SalesTransactionTableChangesFromSP)
        
        ''' <summary>
        ''' This takes STHFSP_ID and returns one String. The same key feeds the status lookup and
        ''' the canceled-transaction lookup that follow.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' For the same STHFSP_ID key this returns a ValueTupleOfstringstringstringstring instead
        ''' of one String. A caller needing more than the ID gets it from one round trip rather than
        ''' several.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As ValueTupleOfstringstringstringstring
        
        ''' <summary>
        ''' This takes the same Integer key as GetSalesTransactionIDFromSP2RALRIRENRecord and also
        ''' returns a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Unlike the lookups, this is keyed by a String TxnID, not the Integer STHFSP_ID, and also
        ''' sends StatusFromQB and MessageFromQB. It returns a single String. A caller holding only
        ''' the Integer key has to resolve it to a TxnID before calling this.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String
        
        ''' <summary>
        ''' Sales orders mirror the purchase-order pull: HeaderTxnID, then StartingOrderDate as
        ''' Nullable(Of Date), which is the only date here that can be Nothing. They return
        ''' SalesOrderInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of SalesOrderInfoFromQB)
        
        ''' <summary>
        ''' Sales order headers take HeaderTxnID but, unlike the sales transaction headers, no
        ''' TxnType, so the list has eleven parameters. They return SalesOrderHeaderFromQB, the type
        ''' the deleted-header pull also uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB)
        
        ''' <summary>
        ''' This returns SalesOrderHeaderCustomFieldFromQB, filtered by HeaderTxnID with the
        ''' standard paging and date filters.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Sales order lines are fetched per header through HeaderTxnID and return
        ''' SalesOrderLineFromQB. The signature matches the sales order header and custom-field
        ''' pulls exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderLineFromQB)
        
        ''' <summary>
        ''' Line custom fields for sales orders share the eleven-parameter shape and return
        ''' SalesOrderLineCustomFieldFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of SalesOrderLineCustomFieldFromQB)
        
        ''' <summary>
        ''' The deletion filter is DeletedInQBDT, as for purchase orders and sales transactions, not
        ''' DeletedDT. The result type, SalesOrderHeaderFromQB, is shared with the live header pull,
        ''' so the source call has to be tracked.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of SalesOrderHeaderFromQB)
        
        ''' <summary>
        ''' Sales order changes are pushed as SalesOrderTableChangesFromSP, and a list of that type
        ''' returns. As with the other Update calls, the reply is a new list and the one passed in
        ''' is not modified.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2RALRIREN", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesOrdersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP)) As System.Collections.Generic.List(Of SalesOrderTableChangesFromSP)
        
        ''' <summary>
        ''' This maps the Integer SOHFSP_ID to a String. It is the sales order counterpart of
        ''' GetSalesTransactionIDFromSP2RALRIRENRecord.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' For SOHFSP_ID this returns a ValueTupleOfstringstringstringstring in one reply,
        ''' mirroring the sales transaction version.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As ValueTupleOfstringstringstringstring
        
        ''' <summary>
        ''' This takes the same Integer key as GetSalesOrderIDFromSP2RALRIRENRecord.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCanceledSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' This is keyed by a String TxnID with StatusFromQB and MessageFromQB, not by the Integer
        ''' SOHFSP_ID used by the sales order lookups. Its signature matches
        ''' UpdateCanceledSalesTransactionFromSP2RALRIRENRecord exactly, so only the method chosen
        ''' decides which record kind the service updates.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecord", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCanceledSalesOrderFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String
        
        ''' <summary>
        ''' Build assemblies follow the purchase-order pattern: HeaderTxnID, then a Nullable(Of
        ''' Date) StartingBuildAssemblyDate that may be Nothing. They return
        ''' BuildAssemblyInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetBuildAssembliesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingBuildAssemblyDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of BuildAssemblyInfoFromQB)
        
        ''' <summary>
        ''' Deleted build assemblies take DeletedInQBDT and return BuildAssemblyHeaderFromQB, not
        ''' the BuildAssemblyInfoFromQB of the live pull. The two results need separate mappings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SP", ReplyAction:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.partnerhub.example/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of BuildAssemblyHeaderFromQB)
        
    End Interface
    
End Namespace
