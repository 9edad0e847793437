' Declares the client-side WCF contract through which callers exchange sync records with the
' RALRIREN server over SOAP, each operation bound to its server operation by a literal Action
' string and each declaring a RALRIRENException fault. Types ending in FromQB go up through the
' Update...FromQB2RALRIREN pushes and come back through the paged, date-filtered
' Get...FromRALRIREN2SP pulls. Types ending in ChangesFromSP go up through
' Update...FromSP2RALRIREN and come down through the SyncID-keyed Get...FromRALRIREN2QB pulls,
' whose outcomes return through UpdateStatusFor... calls under the same SyncID. String-typed
' RestfulXml and RestfulJson twins repeat several pulls, and most calls begin with the same four
' company and partner credentials.
Option Strict On
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.Collections.Generic
Imports System.Runtime.Serialization
Imports System.ServiceModel


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' ServiceContract Namespace is the XML namespace of every request and reply wrapper and of
    ''' each parameter element, so it has to equal the server contract's namespace for the server to
    ''' match the body. ConfigurationName, not the VB type name, is what a channel factory or
    ''' ClientBase looks up in the client endpoint configuration, so the endpoint's contract
    ''' attribute must read RALRIREN.ICISM_V0001_001_QBSP. The Action strings below use four service
    ''' paths (ICISM_V0001_001_SP, ICISM_V0001_001_QB, RestfulXML and RestfulJson), yet a channel
    ''' built on this one interface sends all of them to one endpoint address.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://www.crikitsyncmanager.com/2015/06", ConfigurationName:="RALRIREN.ICISM_V0001_001_QBSP")>  _
    Public Interface ICISM_V0001_001_QBSP
        
        ''' <summary>
        ''' Returns the company settings. The fault contract lets a server-side RALRIRENException arrive
        ''' as FaultException(Of RALRIRENException), with its detail readable. Without it, the same
        ''' fault would surface only as a plain FaultException. The fault Namespace is the
        ''' DataContractSerializer default for a CLR namespace named RALRIREN, so it must match the
        ''' server's type. ResetVariables goes on the wire under that exact element name;
        ''' GetCompanySettingsForQBClient names the same flag pResetVariables.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettings", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettingsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettingsRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettings(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ResetVariables As Boolean) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' Finds the company by UserName instead of RALRIRENCompanyID, so a caller that does not yet
        ''' know its numeric ID can still get the settings. This variant has no ResetVariables flag,
        ''' and CompanyPW and the partner credentials are still required.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserName", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserNameResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCompanySettingsByUserNameRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsByUserName(ByVal UserName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' Creates a company and returns the same RALRIRENCompanyInfo type as the settings calls. The
        ''' contract has no login operation, so the partner ID and partner password travel in this
        ''' call as in every other. If the client times out, it cannot tell whether the server
        ''' already ran the create, so a blind retry may send it twice.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompany", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompanyResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/CreateNewRALRIRENCompanyRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function CreateNewRALRIRENCompany(ByVal UserName As String, ByVal CompanyName As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' Paged SP-side pull of customer detail, returned as CustomerInfoFromQB. The four filters
        ''' are plain Date, not Nullable, so every call sends all four; a VB caller passing Nothing
        ''' gets Date.MinValue, and that value is what the server receives. CustomerListID may be
        ''' Nothing, which goes out as a nil element rather than an empty one. No MessageParameter
        ''' attribute appears anywhere in this contract, so each parameter name is the element name
        ''' on the wire: renaming CreatedInQBDT or any other parameter changes the request the
        ''' server parses, even though positional VB callers still compile.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB)
        
        ''' <summary>
        ''' Same filter shape as GetCustomerInfoFromRALRIREN2SP, but the first two dates are named
        ''' CreatedDT and ModifiedDT rather than CreatedInQBDT and ModifiedInQBDT. Positional VB
        ''' calls hide the difference, but the element names sent differ. It returns CustomerFromQB,
        ''' not CustomerInfoFromQB, so the two results are not interchangeable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedDT As Date, ByVal ModifiedDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)
        
        ''' <summary>
        ''' Single lookup with no paging or date filters: one CustomerListID in, one String out.
        ''' Whatever the server sends for a customer it cannot resolve still arrives through this
        ''' String, possibly as Nothing, so test for Nothing and for an empty value before using the
        ''' result as a ListID. Its request Action lives under the ICISM_V0001_001_SP path like the
        ''' other SP pulls; the server dispatches on that exact text, and an edited Action string
        ''' gets an ActionNotSupported fault instead of reaching the operation. The string-typed
        ''' twins of this call take the IDs as text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetParentCustomerListIDFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CustomerListID As String) As String
        
        ''' <summary>
        ''' Deleted customers come back as CustomerFromQB, the same type as
        ''' GetCustomersFromRALRIREN2SP returns and the custs list of UpdateCustomersFromQB2RALRIREN
        ''' takes, so the type alone does not mark a record as deleted; keep this result apart from
        ''' live data. Only DeletedDT and paging narrow it. The reply carries only the list, with no
        ''' total or page count, so a caller reading several pages can tell it has reached the end
        ''' only from what a page contains. A null reply deserializes as Nothing, not as an empty
        ''' list, and a For Each over Nothing throws NullReferenceException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedCustomersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)
        
        ''' <summary>
        ''' Sends SP-side customer changes and receives a list of the same CustomerChangesFromSP
        ''' type. The reply is a new list built from the response message: none of its objects is
        ''' one the caller passed in, so any value the server sets appears only in the returned
        ''' objects, and results must be matched to inputs by their fields, not by reference. The
        ''' same type later reaches the QB side through GetCustomerAddsFromRALRIREN2QB and
        ''' GetCustomerChangesFromRALRIREN2QB, so a change to CustomerChangesFromSP affects both
        ''' directions. The fault Action uses the stem UpdateCustomersFromSP2CISM; copy it verbatim
        ''' rather than rebuilding it from the method name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomersFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)
        
        ''' <summary>
        ''' Looks up one record by the Integer key CCFSP_ID and returns the server's String ID for
        ''' it. The key is Integer and the result String, so Option Strict On stops a String key
        ''' from being passed without an explicit conversion. The payment, contact, note,
        ''' sales-transaction and sales-order lookups have the same shape with their own key names;
        ''' the compiler cannot tell one Integer key from another, so a value meant for a different
        ''' lookup compiles here and is sent. The result may be Nothing, so check it before use.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Contact counterpart of UpdateCustomersFromSP2RALRIREN. The same rules apply: the reply is a
        ''' fresh list, and the input list is not modified by the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerContactsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerContactsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal contacts As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' Contact counterpart of GetCustomerIDFromSP2RALRIRENRecord. It takes the Integer CCCFSP_ID
        ''' and returns a String, which is Nothing if the server returns null.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CCCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Note counterpart of UpdateCustomersFromSP2RALRIREN. It sends and receives
        ''' CustomerNoteChangesFromSP, which is a different type from the CustomerNoteFromQB list
        ''' used by UpdateCustomerNotesFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCustomerNotesFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerNotesFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal notes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' Note counterpart of GetCustomerIDFromSP2RALRIRENRecord. It takes the Integer CNCFSP_ID and
        ''' returns a String.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerNoteIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal CNCFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Returns ShipToAddressFromQB, the element type of the stas list in
        ''' UpdateCustomersFromQB2RALRIREN; no operation here takes ship-to addresses on their own,
        ''' so they go up only inside that customer push. The filter shape matches
        ''' GetCustomerInfoFromRALRIREN2SP, with CreatedInQBDT and ModifiedInQBDT as element names
        ''' and CustomerListID last. Every Date filter is serialized with its Kind: a Local value
        ''' carries its offset, a Utc value ends in Z and an Unspecified value carries none, so one
        ''' clock reading can mean different instants to the server depending on how the caller
        ''' built it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipToAddressesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipToAddressesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB)
        
        ''' <summary>
        ''' Contact pull with the customer filter shape. It returns CustomerContactFromQB, which is
        ''' also the element type of the ccs list taken by UpdateCustomersFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerContactsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactFromQB)
        
        ''' <summary>
        ''' Custom-field pull with the customer filter shape. It returns CustomerCustomFieldFromQB,
        ''' the element type of the ccfs list in UpdateCustomersFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB)
        
        ''' <summary>
        ''' Unlike the customer pulls, this one has no ListID parameter, so it narrows only by page
        ''' and the four dates, and the parameter list ends at ModifiedInCISMDT; an extra argument
        ''' copied from a customer call is a compile error rather than a silent filter.
        ''' CustomerTypeFromQB is also the element type of incoming in
        ''' UpdateCustomerTypesFromQB2RALRIREN. Nothing on the client bounds PageNumber or
        ''' BlockSize: zero, a negative or Integer.MaxValue is sent as given, and the reply shows
        ''' whatever the server does with it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCustomerTypesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB)
        
        ''' <summary>
        ''' Same shape as GetCustomerTypesFromRALRIREN2SP: paging plus four dates, with no ListID
        ''' filter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetJobTypesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetJobTypesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.JobTypeFromQB)
        
        ''' <summary>
        ''' Eleven Boolean Include flags, one element each in the declared order from
        ''' IncludeInventory to IncludeSubtotal, pick the item kinds. All are required and share one
        ''' type, so a positional call that shifts one flag compiles and sends True under the wrong
        ''' element; named arguments such as IncludeService:=True keep each value on its own flag.
        ''' With all eleven False the request still goes out and the server decides the reply.
        ''' GetItemsFromRALRIREN2SP filters by one [Type] String instead, and the RestfulXml and
        ''' RestfulJson twins take these same eleven flags as Strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal IncludeInventory As Boolean, ByVal IncludeNonInventory As Boolean, ByVal IncludeService As Boolean, ByVal IncludeDiscount As Boolean, ByVal IncludeOtherCharge As Boolean, ByVal IncludeAssembly As Boolean, ByVal IncludeGroup As Boolean, ByVal IncludePayment As Boolean, ByVal IncludeSalesTaxItem As Boolean, ByVal IncludeSalesTaxGroup As Boolean, ByVal IncludeSubtotal As Boolean) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB)
        
        ''' <summary>
        ''' Filters by a single String type instead of the Boolean flags of GetItemInfoFromRALRIREN2SP.
        ''' The brackets in [Type] are needed because Type is a reserved word in VB. The element on
        ''' the wire is still named Type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String, ByVal [Type] As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)
        
        ''' <summary>
        ''' Paging plus four dates with no ListID, the same shape as
        ''' GetCustomerTypesFromRALRIREN2SP, so a caller wanting one site must pick it out of the
        ''' returned list itself. InventorySiteFromQB is also the element type of sites in
        ''' UpdateInventorySitesFromQB2RALRIREN. The request wrapper element takes its name from
        ''' this method name and its namespace from the ServiceContract; the Action string sets
        ''' neither, so renaming the VB method changes the wrapper the server reads even though the
        ''' Action stays the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetInventorySitesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetInventorySitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.InventorySiteFromQB)
        
        ''' <summary>
        ''' Item-site pull with the same filter shape as GetInventorySitesFromRALRIREN2SP and no ListID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemSitesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemSitesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemSiteFromQB)
        
        ''' <summary>
        ''' Item custom fields, narrowed by ItemListID. The result type matches the icfs list taken
        ''' by UpdateItemsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetItemCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ItemListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB)
        
        ''' <summary>
        ''' Deleted items come back as ItemFromQB, the type GetItemsFromRALRIREN2SP returns and the
        ''' items list of UpdateItemsFromQB2RALRIREN takes. No item-kind filter exists here, unlike
        ''' the Include flags of GetItemInfoFromRALRIREN2SP or the [Type] of
        ''' GetItemsFromRALRIREN2SP, so deletions of every kind the server reports arrive in one
        ''' list. DeletedDT is the only date; passing Nothing sends Date.MinValue. A null reply
        ''' arrives as Nothing, so test it before a For Each, which would otherwise throw
        ''' NullReferenceException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)
        
        ''' <summary>
        ''' Sends SP-side payment changes under the element name changes and receives
        ''' PaymentChangesFromSP back as a fresh list. The same type later goes to the QB side
        ''' through GetPaymentChangesFromRALRIREN2QB, and the QB side answers through
        ''' UpdateStatusForPaymentChangesFromRALRIREN2QB, so one type follows a payment through both
        ''' directions. GetPaymentIDFromSP2RALRIRENRecord returns a single payment's String ID.
        ''' Passing Nothing for changes sends a nil element and an empty list sends an empty one;
        ''' the two differ on the wire.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdatePaymentsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePaymentsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP)
        
        ''' <summary>
        ''' Payment counterpart of GetCustomerIDFromSP2RALRIRENRecord, keyed by the Integer PFSP_ID
        ''' and returning a String. Its fault Action follows the RALRIRENExceptionFault pattern,
        ''' while the payment push above uses a CISM stem; both are literal text and should be
        ''' copied rather than rebuilt from method names. A caller holding the key in a Long must
        ''' convert it explicitly under Option Strict, and CInt throws OverflowException for any
        ''' value above 2147483647, so the key has to fit an Integer before the call is made.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Live payment terms narrowed by PaymentTermListID, returned as PaymentTermFromQB.
        ''' GetDeletedPaymentTermsFromRALRIREN2SP returns the same type and
        ''' UpdatePaymentTermsFromQB2RALRIREN takes it, so code holding such a list must track which
        ''' call produced it. PaymentTermListID as Nothing goes out as a nil element, which differs
        ''' on the wire from an empty string; whether the server treats the two alike is not set by
        ''' this contract, so pick one form and use it consistently.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPaymentTermsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Deleted-term pull narrowed only by paging and DeletedDT. DeletedDT cannot be left out,
        ''' so a caller wanting every deletion must choose an early Date itself. The objects come
        ''' back in the same PaymentTermFromQB type as the live pull, so once they are mixed into
        ''' one list with that pull, the type alone no longer shows which records came from this
        ''' call. An empty list and Nothing are both possible replies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPaymentTermsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Returns PriceLevelInfoFromQB, a different type from the PriceLevelFromQB of
        ''' GetPriceLevelsFromRALRIREN2SP and the PriceLevelPerItemFromQB of
        ''' GetPriceLevelPerItemsFromRALRIREN2SP, though all three take identical filters ending in
        ''' PriceLevelListID. UpdatePriceLevelsFromQB2RALRIREN takes only the latter two types, so
        ''' no operation here accepts PriceLevelInfoFromQB as input. Switching a caller among the
        ''' three pulls changes only the method name at the call site but changes the element type
        ''' of the list it must handle, which Option Strict catches at compile time.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB)
        
        ''' <summary>
        ''' Same filter as GetPriceLevelInfoFromRALRIREN2SP, but returns PriceLevelFromQB, the element
        ''' type of incomingPL in UpdatePriceLevelsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)
        
        ''' <summary>
        ''' Per-item prices are also keyed by PriceLevelListID, not by an item ID. The result type
        ''' matches incomingPLPI in UpdatePriceLevelsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPriceLevelPerItemsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelPerItemsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB)
        
        ''' <summary>
        ''' Deleted price levels come back as PriceLevelFromQB, the same type as
        ''' GetPriceLevelsFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPriceLevelsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)
        
        ''' <summary>
        ''' StartingOrderDate is Nullable(Of Date), unlike the four plain Date filters, so it alone
        ''' can be sent as nil: passing Nothing gives an empty Nullable, not Date.MinValue, and the
        ''' two reach the server as different XML. The result is PurchaseOrderInfoFromQB, which none
        ''' of the four lists of UpdatePurchaseOrdersFromQB2RALRIREN uses; those take header, header
        ''' custom field, line and line custom field types. HeaderTxnID is a String and may likewise
        ''' be Nothing, sent as nil.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetPurchaseOrdersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPurchaseOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderInfoFromQB)
        
        ''' <summary>
        ''' The cutoff here is named DeletedInQBDT, not DeletedDT as in the customer, item,
        ''' payment-term, price-level, UOM, sales-rep and ship-method deletion pulls; the
        ''' deleted-header pulls for sales transactions, sales orders and build assemblies share
        ''' this name. Since the element name follows the parameter name, copying a parameter list
        ''' from the other group changes what the server receives. PurchaseOrderHeaderFromQB is also
        ''' the headers type of UpdatePurchaseOrdersFromQB2RALRIREN, so a deleted header has the
        ''' same shape as a pushed one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedPurchaseOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPurchaseOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB)
        
        ''' <summary>
        ''' Returns UOMInfoFromQB narrowed by UOMSetListID. Deleted entries come back from
        ''' GetDeletedUOMsFromRALRIREN2SP as UOMSetFromQB instead, and UpdateUOMSetsFromQB2RALRIREN
        ''' takes sets and units as two lists of UOMSetFromQB and UOMUnitFromQB, so the type
        ''' returned here is neither of the pushed types. Code comparing a live pull with a deletion
        ''' pull therefore handles two element types. UOMSetListID may be Nothing, sent as nil.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetUOMInfoFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetUOMInfoFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal UOMSetListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMInfoFromQB)
        
        ''' <summary>
        ''' Deleted units of measure come back as UOMSetFromQB, the element type of incomingUOMSs in
        ''' UpdateUOMSetsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedUOMsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedUOMsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMSetFromQB)
        
        ''' <summary>
        ''' SalesRepFromQB serves three typed calls: this pull, GetDeletedSalesRepsFromRALRIREN2SP
        ''' and the push UpdateSalesRepsFromQB2RALRIREN; the RestfulXml and RestfulJson twins return
        ''' it too. The parameter list matches GetShipMethodsFromRALRIREN2SP and
        ''' GetPaymentTermsFromRALRIREN2SP except for the last String, so a positional call copied
        ''' from one of them compiles here while a ship-method or payment-term ListID is sent under
        ''' the SalesRepListID element.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesRepsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' Deleted sales reps, narrowed by paging and DeletedDT, come back in the same
        ''' SalesRepFromQB type as the live pull. The reply is one page of a List; an empty list and
        ''' Nothing are both possible results, and only the empty list is safe to enumerate without
        ''' a check. The string-typed twins carry the same filters as text, so the typed call is the
        ''' one where the serializer, not the caller, writes the cutoff.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesRepsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' ShipMethodFromQB is returned here and by GetDeletedShipMethodsFromRALRIREN2SP, and taken
        ''' by UpdateShipMethodsFromQB2RALRIREN, so one type covers pull, deletion pull and push.
        ''' ShipMethodListID is the only record filter. The four Date filters are positional and all
        ''' of type Date; swapping CreatedInCISMDT and ModifiedInCISMDT compiles and sends each
        ''' value under the other's element name, so named arguments are the way to keep them
        ''' straight.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetShipMethodsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' Deletion pull for ship methods with paging and DeletedDT. Its fault Action ends in
        ''' CISMExceptionFault, like the other list pulls on the SP path, while the record-ID
        ''' lookups on that path end in RALRIRENExceptionFault; both spellings are fixed text and
        ''' are not derived from the method name. A null result arrives as Nothing, an empty one as
        ''' an empty list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedShipMethodsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' TxnType and HeaderTxnID are both Strings and sit side by side after the dates, so a
        ''' positional call that swaps them compiles and sends each value under the other's element
        ''' name. StartingTransactionDate is Nullable(Of Date); passing Nothing sends nil rather
        ''' than Date.MinValue. The result is SalesTransactionInfoFromQB, not the header, line or
        ''' custom-field types that UpdateSalesTransactionsFromQB2RALRIREN takes, so its elements
        ''' cannot be pushed back up without conversion. TxnType is free text with no enum, and any
        ''' spelling compiles.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB)
        
        ''' <summary>
        ''' Takes HeaderTxnID and TxnType like GetSalesTransactionsFromRALRIREN2SP, but has no
        ''' starting-date parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinkedTransactionsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLinkedTransactionsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB)
        
        ''' <summary>
        ''' Header-only pull with HeaderTxnID and TxnType but no starting date.
        ''' SalesTransactionHeaderFromQB is the headers type of
        ''' UpdateSalesTransactionsFromQB2RALRIREN and also what
        ''' GetDeletedSalesTransactionHeadersFromRALRIREN2SP returns, so live and deleted headers
        ''' share one type. Header custom fields, lines and line custom fields come from three
        ''' separate calls that take HeaderTxnID but no TxnType, so a TxnType filter applied here
        ''' does not carry over to them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal TxnType As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Header custom fields keyed by HeaderTxnID, without the TxnType filter of the header
        ''' pull. SalesTransactionHeaderCustomFieldFromQB is also the headercfs type of
        ''' UpdateSalesTransactionsFromQB2RALRIREN. With HeaderTxnID left Nothing only the paging
        ''' and four dates narrow the request as sent; what a nil HeaderTxnID means is decided by
        ''' the server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Transaction lines, keyed by HeaderTxnID only. The result type matches the lines list of
        ''' UpdateSalesTransactionsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLinesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB)
        
        ''' <summary>
        ''' Line custom fields are requested by HeaderTxnID; the only record key this call accepts
        ''' is the header's, not a line's. SalesTransactionLineCustomFieldFromQB is the linecfs type
        ''' of UpdateSalesTransactionsFromQB2RALRIREN. The parameter list is identical to
        ''' GetSalesTransactionLinesFromRALRIREN2SP and
        ''' GetSalesTransactionHeaderCustomFieldsFromRALRIREN2SP, so only the method name and the
        ''' result type separate the three, and Option Strict flags a result assigned to the wrong
        ''' list type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionLineCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB)
        
        ''' <summary>
        ''' Deleted sales-transaction headers, narrowed by paging and DeletedInQBDT only. With no
        ''' TxnType parameter, deletions of every transaction type the server reports come back
        ''' together, in the same SalesTransactionHeaderFromQB type as live headers. The cutoff is a
        ''' plain Date; Nothing becomes Date.MinValue before it is sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesTransactionHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Sends SP-side sales-transaction changes under the element name changes and returns
        ''' SalesTransactionTableChangesFromSP as a fresh list. The same type goes down to the QB
        ''' side through GetSalesTransactionChangesFromRALRIREN2QB and its RestfulXml twin, and the
        ''' QB side reports back through UpdateStatusForSalesTransactionChangesFromRALRIREN2QB.
        ''' Three lookups keyed by the Integer STHFSP_ID belong to this same sales-transaction
        ''' group. The fault Action uses the stem UpdateSalesTransactionsFromSP2CISM.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesTransactionsFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesTransactionsFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)
        
        ''' <summary>
        ''' Returns one String for the Integer STHFSP_ID. The same key feeds
        ''' GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord, which answers
        ''' with a four-value object, and GetCanceledSalesTransactionIDFromSP2RALRIRENRecord; a
        ''' caller that needs more than the ID in one round trip uses the first of those instead of
        ''' this call. The element name is STHFSP_ID, so the key's parameter name must not change.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Takes the same inputs as GetSalesTransactionIDFromSP2RALRIRENRecord but returns one
        ''' ValueTupleOfstringstringstringstring object instead of a String. One round trip
        ''' therefore brings back every value the name lists.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As ZaltaNex.RALRIREN.ValueTupleOfstringstringstringstring
        
        ''' <summary>
        ''' Same key as GetSalesTransactionIDFromSP2RALRIRENRecord, but this call's name covers canceled
        ''' records.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesTransactionIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCanceledSalesTransactionIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal STHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Keyed by the String TxnID, not by the Integer STHFSP_ID of the lookups, so the caller
        ''' must already hold the TxnID. StatusFromQB and MessageFromQB are free text with no enum
        ''' or length limit on the client; any value compiles and is sent as given. The String
        ''' result is whatever the server returns and may be Nothing.
        ''' GetCanceledSalesTransactionIDFromSP2RALRIRENRecord reads by the Integer key, so this
        ''' write and that read do not share a key type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesTransactionFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCanceledSalesTransactionFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String
        
        ''' <summary>
        ''' Sales-order pull with a Nullable StartingOrderDate. Unlike
        ''' GetSalesTransactionsFromRALRIREN2SP, it takes no TxnType.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrdersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingOrderDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB)
        
        ''' <summary>
        ''' Sales-order header pull with HeaderTxnID but no TxnType, unlike
        ''' GetSalesTransactionHeadersFromRALRIREN2SP. SalesOrderHeaderFromQB is the headers type of
        ''' UpdateSalesOrdersFromQB2RALRIREN and is also returned by
        ''' GetDeletedSalesOrderHeadersFromRALRIREN2SP, so deleted and live headers share one type.
        ''' Sales-order and sales-transaction types are distinct, so code written for one group does
        ''' not compile against the other without changes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)
        
        ''' <summary>
        ''' Header custom fields for sales orders, keyed by HeaderTxnID;
        ''' SalesOrderHeaderCustomFieldFromQB is the headercfs type of
        ''' UpdateSalesOrdersFromQB2RALRIREN. The parameter list is the same as
        ''' GetSalesOrderHeadersFromRALRIREN2SP, so switching between the two changes only the
        ''' method name and the result type at the call site.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderHeaderCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderHeaderCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldFromQB)
        
        ''' <summary>
        ''' Sales-order lines, keyed by HeaderTxnID. The result type matches the lines list of
        ''' UpdateSalesOrdersFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLinesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderLinesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineFromQB)
        
        ''' <summary>
        ''' Line custom fields for sales orders, again keyed by HeaderTxnID, not by a line key;
        ''' SalesOrderLineCustomFieldFromQB is the linecfs type of UpdateSalesOrdersFromQB2RALRIREN.
        ''' The headers, header custom fields, lines and line custom fields pulls share this exact
        ''' filter list, and GetSalesOrdersFromRALRIREN2SP adds the Nullable StartingOrderDate after
        ''' it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderLineCustomFieldsFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderLineCustomFieldsFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineCustomFieldFromQB)
        
        ''' <summary>
        ''' Deleted sales-order headers, narrowed by paging and DeletedInQBDT, returned as
        ''' SalesOrderHeaderFromQB like the live header pull. The RestfulXml and RestfulJson twins
        ''' send the same cutoff as a String whose format the contract does not fix, while this
        ''' typed call lets the serializer write the Date with its Kind.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedSalesOrderHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)
        
        ''' <summary>
        ''' Sends SP-side sales-order changes under changes and receives
        ''' SalesOrderTableChangesFromSP as a fresh list. That type goes down to the QB side through
        ''' GetSalesOrderChangesFromRALRIREN2QB and its RestfulXml twin, and the QB side reports
        ''' through UpdateStatusForSalesOrderChangesFromRALRIREN2QB with
        ''' SalesOrderUpdateStatusFromQB entries. The three lookups keyed by the Integer SOHFSP_ID
        ''' belong to this same group. The fault Action uses the stem UpdateSalesOrdersFromSP2CISM.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateSalesOrdersFromSP2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesOrdersFromSP2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal changes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)
        
        ''' <summary>
        ''' Sales-order counterpart of GetSalesTransactionIDFromSP2RALRIRENRecord: the Integer
        ''' SOHFSP_ID goes in and a String comes back. Passing a sales-transaction key here
        ''' compiles, since both keys are Integer, and reaches the sales-order operation; only the
        ''' method chosen tells the server which record set the number belongs to.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Takes the same SOHFSP_ID as GetSalesOrderIDFromSP2RALRIRENRecord but returns one
        ''' ValueTupleOfstringstringstringstring object, so a single round trip brings back the
        ''' values its name lists instead of one String. That type is its own type in
        ''' ZaltaNex.RALRIREN, not System.ValueTuple, and which member carries which value is set by
        ''' that type's code. A null reply arrives as Nothing, so test it before reading any member.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderID_Status_ErrorMessage_RefNumber_FromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As ZaltaNex.RALRIREN.ValueTupleOfstringstringstringstring
        
        ''' <summary>
        ''' Same Integer key and String result as GetSalesOrderIDFromSP2RALRIRENRecord; only the
        ''' operation, named for canceled records, differs, so the compiler cannot catch a call to
        ''' the wrong one of the pair. The matching write,
        ''' UpdateCanceledSalesOrderFromSP2RALRIRENRecord, is keyed by a String TxnID instead.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetCanceledSalesOrderIDFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCanceledSalesOrderIDFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SOHFSP_ID As Integer) As String
        
        ''' <summary>
        ''' Keyed by TxnID As String, like UpdateCanceledSalesTransactionFromSP2RALRIRENRecord, with
        ''' free-text status and message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecord", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecordResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/UpdateCanceledSalesOrderFromSP2RALRIRENRecordRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCanceledSalesOrderFromSP2RALRIRENRecord(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TxnID As String, ByVal StatusFromQB As String, ByVal MessageFromQB As String) As String
        
        ''' <summary>
        ''' StartingBuildAssemblyDate is Nullable(Of Date), like the starting dates of the
        ''' purchase-order, sales-transaction and sales-order pulls, so Nothing is sent as nil
        ''' rather than as Date.MinValue. The result is BuildAssemblyInfoFromQB;
        ''' UpdateBuildAssembliesFromQB2RALRIREN takes headers and lines as separate types and has
        ''' no custom-field lists, unlike the sales-order and sales-transaction pushes. HeaderTxnID
        ''' is a String filter as in the other transaction pulls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetBuildAssembliesFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetBuildAssembliesFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal CreatedInQBDT As Date, ByVal ModifiedInQBDT As Date, ByVal CreatedInCISMDT As Date, ByVal ModifiedInCISMDT As Date, ByVal HeaderTxnID As String, ByVal StartingBuildAssemblyDate As System.Nullable(Of Date)) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyInfoFromQB)
        
        ''' <summary>
        ''' Deleted build-assembly headers come back as BuildAssemblyHeaderFromQB, the element type
        ''' of headers in UpdateBuildAssembliesFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SP", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SPResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_SP/GetDeletedBuildAssemblyHeadersFromRALRIREN2SPCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedBuildAssemblyHeadersFromRALRIREN2SP(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal DeletedInQBDT As Date) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB)
        
        ''' <summary>
        ''' Same argument types and the same RALRIRENCompanyInfo result as GetCompanySettings, but
        ''' its Action lies under the ICISM_V0001_001_QB path, so it reaches a different server
        ''' operation; the choice between the two is made by which method is called, not by the
        ''' arguments. Every operation from here through CheckDbConnection uses that QB path.
        ''' RALRIRENCompanyInfo is also returned by the by-user-name, create, Xml and Json settings
        ''' calls, so one reader can serve all of them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCompanySettingsForQBClient", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCompanySettingsForQBClientResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCompanySettingsForQBClientRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsForQBClient(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal pResetVariables As Boolean) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' ChangeWhat is free text and TimeOut an Integer whose unit the contract does not state,
        ''' so both are interpreted entirely by the server; an Integer caps TimeOut at 2147483647.
        ''' The Boolean reply gives no detail beyond true or false, and a server-side error reaches
        ''' the caller as a RALRIRENException fault or another exception. CompanyPW and TimeOut are
        ''' element names; the capital O in TimeOut must stay, since XML element names are
        ''' case-sensitive.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncPersistentTimeout", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncPersistentTimeoutResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncPersistentTimeoutRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSyncPersistentTimeout(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal ChangeWhat As String, ByVal TimeOut As Integer) As Boolean
        
        ''' <summary>
        ''' SyncID goes in and a Long comes back, the same type the FromRALRIREN2QB and FromQB2RALRIREN
        ''' calls take as SyncID. TableName, SyncType and SyncStatus are unchecked strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncStatus", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncStatusResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSyncStatusRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSyncStatus(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal TableName As String, ByVal SyncType As String, ByVal SyncStatus As String, ByVal SyncMessage As String) As Long
        
        ''' <summary>
        ''' The p-prefixed names (pRALRIRENCompanyID, pCISMPW, pSoftwarePartnerID, pSPPW, pTable)
        ''' are the element names sent, unlike the unprefixed names of every neighbouring call, so
        ''' aligning them with the others would change the request the server reads. pTable is free
        ''' text, checked by nothing on the client against the TableName values other calls take.
        ''' The Boolean result is the only answer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/RestartSync", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/RestartSyncResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/RestartSyncRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function RestartSync(ByVal pRALRIRENCompanyID As Integer, ByVal pCISMPW As String, ByVal pSoftwarePartnerID As Integer, ByVal pSPPW As String, ByVal pTable As String) As Boolean
        
        ''' <summary>
        ''' Returns a plain Date, not Nullable, so it cannot come back as Nothing; whatever the
        ''' server sends for a table with no recorded run arrives as some Date value, and callers
        ''' must recognise it by value. TableName is free text. Comparing this result with
        ''' GetRALRIRENServerCurrentDateTime keeps both values on the server's clock, while
        ''' comparing it with the client's Now mixes two clocks and any Kind difference between
        ''' them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSyncStartDateTime", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSyncStartDateTimeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetLastSuccessfulSyncStartDateTimeRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetLastSuccessfulSyncStartDateTime(ByVal RALRIRENCompanyID As Integer, ByVal CompanyPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal TableName As String) As Date
        
        ''' <summary>
        ''' Takes no credentials and no arguments, so the request body is only the empty wrapper
        ''' element, and it needs no company or partner ID to be known first. The returned Date
        ''' keeps the Kind the server serialized: a value written with an offset is read back as
        ''' Local and converted to the client's zone, so its clock reading may differ from what the
        ''' server saw while the instant stays the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDateTime", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDateTimeResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetRALRIRENServerCurrentDateTimeRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetRALRIRENServerCurrentDateTime() As Date
        
        ''' <summary>
        ''' Paged pull of adds keyed by SyncID. It returns CustomerChangesFromSP, the same type that
        ''' UpdateCustomersFromSP2RALRIREN sends and receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerAddsFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)
        
        ''' <summary>
        ''' Same signature and result type as GetCustomerAddsFromRALRIREN2QB. Only the operation name
        ''' separates adds from changes, so the results cannot be told apart by type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerChangesFromSP)
        
        ''' <summary>
        ''' Reports QB-side outcomes for the customer adds and changes pulled under the same SyncID.
        ''' Its list type is CustomerInfoUpdateStatusFromQB, while the contact, note and payment
        ''' status calls take the plain UpdateStatusFromQB, so customer status entries need their
        ''' own type. The parameter is named ListOfUpdateStatusFromQB on the wire in all four.
        ''' SyncID is a Long; converting it through an Integer variable with CInt throws
        ''' OverflowException for any value above 2147483647, so keep it Long end to end.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Paged pull of contact adds for one SyncID, returned as CustomerContactChangesFromSP, the
        ''' type UpdateCustomerContactsFromSP2RALRIREN sends and receives.
        ''' GetCustomerContactChangesFromRALRIREN2QB has the identical signature and type, so only
        ''' the method called separates adds from changes, and a caller that merges both lists loses
        ''' that distinction unless it records the source. Outcomes go back through
        ''' UpdateStatusForCustomerContactChangesFromRALRIREN2QB under the same SyncID.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactAddsFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactAddsFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactAddsFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' Contact changes; the signature is identical to GetCustomerContactAddsFromRALRIREN2QB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerContactChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactChangesFromSP)
        
        ''' <summary>
        ''' Reports outcomes for the contacts pulled under SyncID. Its element type,
        ''' UpdateStatusFromQB, is shared with the note and payment status calls, so a status list
        ''' built for notes compiles when passed here and is sent to the contact operation; the
        ''' method chosen is the only guard. The String result is whatever the server answers and
        ''' may be Nothing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerContactChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerContactChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerContactChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerContactChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Paged pull of note adds for one SyncID, returned as CustomerNoteChangesFromSP, the type
        ''' UpdateCustomerNotesFromSP2RALRIREN uses. This is a different type from
        ''' CustomerNoteFromQB, which the QB side pushes up through
        ''' UpdateCustomerNotesFromQB2RALRIREN and the cns list of UpdateCustomersFromQB2RALRIREN,
        ''' so notes moving down and notes moving up are handled as separate types.
        ''' GetCustomerNoteChangesFromRALRIREN2QB shares this exact signature.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAddsFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAddsFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteAddsFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteAddsFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' Note changes; the signature is identical to GetCustomerNoteAddsFromRALRIREN2QB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetCustomerNoteChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteChangesFromSP)
        
        ''' <summary>
        ''' Note outcomes under the same SyncID as the note pulls, with the shared
        ''' UpdateStatusFromQB element type. Its fault Action ends in CISMExceptionFault, like the
        ''' other status calls on the QB path, while the settings, timeout, sync-status, restart and
        ''' time calls on that path end in RALRIRENExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerNoteChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerNoteChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForCustomerNoteChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForCustomerNoteChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Pushes a whole customer batch in one request: custs, contacts (ccs), ship-to addresses
        ''' (stas), custom fields (ccfs) and notes (cns), each its own element, then SyncID. All
        ''' five lists are required parameters, so a caller with no contacts still passes either
        ''' Nothing, sent as nil, or an empty list, sent as an empty element; the two differ on the
        ''' wire. Each list's type is also the result type of a Get...FromRALRIREN2SP pull. The
        ''' single String reply covers the whole batch.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomersFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB), ByVal ccs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerContactFromQB), ByVal stas As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipToAddressFromQB), ByVal ccfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerCustomFieldFromQB), ByVal cns As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Notes only, with the same SyncID parameter as UpdateCustomersFromQB2RALRIREN. It takes the
        ''' CustomerNoteFromQB type, the same as the cns list there.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerNotesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerNotesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal custnotes As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerNoteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' One list named incoming plus SyncID. UpdateJobTypesFromQB2RALRIREN,
        ''' UpdatePaymentTermsFromQB2RALRIREN, UpdateSalesRepsFromQB2RALRIREN,
        ''' UpdateShipMethodsFromQB2RALRIREN and the two deletion pushes also name their list
        ''' incoming but differ in element type, so Option Strict rejects a list sent to the wrong
        ''' one. CustomerTypeFromQB comes back down through GetCustomerTypesFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateCustomerTypesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateCustomerTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Items, item custom fields (icfs) and item lines (ils) travel together under one SyncID.
        ''' ItemLineFromQB appears only here: no operation in this contract returns it. ItemFromQB
        ''' is the type GetItemsFromRALRIREN2SP and GetDeletedItemsFromRALRIREN2SP return, and
        ''' ItemCustomFieldFromQB the type GetItemCustomFieldsFromRALRIREN2SP returns. All three
        ''' lists are required, so an items-only push still passes Nothing or empty lists for icfs
        ''' and ils.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateItemsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal items As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB), ByVal icfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemCustomFieldFromQB), ByVal ils As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemLineFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Inventory sites go up under SyncID as a list named sites; the same InventorySiteFromQB
        ''' type comes down through GetInventorySitesFromRALRIREN2SP. Item sites go up through the
        ''' separate call UpdateItemSitesFromQB2RALRIREN, so the two lists are never in one request
        ''' and each gets its own String reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateInventorySitesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateInventorySitesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateInventorySitesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateInventorySitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal sites As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.InventorySiteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Item sites go up under SyncID in a list named itemsites, of the ItemSiteFromQB type that
        ''' GetItemSitesFromRALRIREN2SP returns. The String reply carries whatever the server
        ''' answers for the batch; the contract gives it no structure, so callers read it as text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateItemSitesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateItemSitesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal itemsites As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemSiteFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Job-type push, the same shape as UpdateCustomerTypesFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateJobTypesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateJobTypesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.JobTypeFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Payment changes for a SyncID, returned as PaymentChangesFromSP, the type
        ''' UpdatePaymentsFromSP2RALRIREN uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetPaymentChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentChangesFromSP)
        
        ''' <summary>
        ''' Payment outcomes for the changes pulled through GetPaymentChangesFromRALRIREN2QB under
        ''' the same SyncID, in the shared UpdateStatusFromQB type. Payment changes have no Adds
        ''' pull, unlike customers, contacts and notes, so this status call pairs with a single
        ''' pull.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForPaymentChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForPaymentChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForPaymentChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForPaymentChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Payment terms go up in a list named incoming under SyncID. PaymentTermFromQB is what
        ''' both GetPaymentTermsFromRALRIREN2SP and GetDeletedPaymentTermsFromRALRIREN2SP return.
        ''' Passing Nothing for incoming sends a nil element and an empty list sends an empty one.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePaymentTermsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePaymentTermsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Price levels (incomingPL) and their per-item prices (incomingPLPI) go up together under
        ''' one SyncID, so one String reply covers both lists. PriceLevelFromQB comes back through
        ''' GetPriceLevelsFromRALRIREN2SP and GetDeletedPriceLevelsFromRALRIREN2SP,
        ''' PriceLevelPerItemFromQB through GetPriceLevelPerItemsFromRALRIREN2SP. Because both lists
        ''' share one request, a retry after a timeout resends both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePriceLevelsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePriceLevelsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingPL As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB), ByVal incomingPLPI As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelPerItemFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Purchase-order headers, header custom fields, lines and line custom fields travel as
        ''' four separate lists under one SyncID, the same four-list shape as the sales-transaction
        ''' and sales-order pushes. Only PurchaseOrderHeaderFromQB is returned by any pull here
        ''' (GetDeletedPurchaseOrderHeadersFromRALRIREN2SP); the live pull
        ''' GetPurchaseOrdersFromRALRIREN2SP returns PurchaseOrderInfoFromQB instead. Each list is a
        ''' required parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrdersFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrdersFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdatePurchaseOrdersFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdatePurchaseOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PurchaseOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Sales reps go up in a list named incoming under SyncID; SalesRepFromQB is the type of
        ''' GetSalesRepsFromRALRIREN2SP, GetDeletedSalesRepsFromRALRIREN2SP and their string-typed
        ''' twins, so a record read from any of them has the shape this push takes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesRepsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesRepsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Ship methods go up in incoming under SyncID, of the ShipMethodFromQB type that the typed
        ''' pulls and their RestfulXml and RestfulJson twins return. The request Action ends in
        ''' UpdateShipMethodsFromQB2RALRIREN while the fault Action uses the stem
        ''' UpdateShipMethodsFromQB2CISM.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateShipMethodsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateShipMethodsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Paged pull of sales-transaction changes for one SyncID, returned as
        ''' SalesTransactionTableChangesFromSP, the type UpdateSalesTransactionsFromSP2RALRIREN
        ''' sends. Unlike customers, contacts and notes there is no separate Adds pull, so this one
        ''' call is the only typed path down for those changes;
        ''' GetSalesTransactionChangesFromRALRIREN2QBRestfulXml repeats it with text arguments.
        ''' Outcomes go back through UpdateStatusForSalesTransactionChangesFromRALRIREN2QB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesTransactionChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesTransactionChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesTransactionChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)
        
        ''' <summary>
        ''' Sales-transaction outcomes under SyncID, but in SalesTransactionUpdateStatusFromQB
        ''' rather than the shared UpdateStatusFromQB, and under the element name
        ''' ListOfSalesTransactionUpdateStatusFromQB rather than ListOfUpdateStatusFromQB. A status
        ''' list built for the contact, note or payment calls therefore does not compile here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesTransactionChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesTransactionChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesTransactionChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForSalesTransactionChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesTransactionUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Sales-transaction headers, header custom fields, lines and line custom fields go up as
        ''' four lists under one SyncID; each type is the result of the matching
        ''' GetSalesTransaction...FromRALRIREN2SP pull. Since the four lists arrive in one request,
        ''' one String reply covers all of them, and the contract gives that reply no structure
        ''' tying a message to a particular list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesTransactionsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesTransactionsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesTransactionsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Linked transactions go up on their own call, separate from
        ''' UpdateSalesTransactionsFromQB2RALRIREN.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTransFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTransFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesLinkedTransFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesLinkedTransFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal linkedtrans As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionLinkedTransactionFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Paged pull of sales-order changes for one SyncID, returned as
        ''' SalesOrderTableChangesFromSP, the type UpdateSalesOrdersFromSP2RALRIREN sends. As for
        ''' sales transactions there is one pull, not an adds-and-changes pair, and
        ''' GetSalesOrderChangesFromRALRIREN2QBRestfulXml repeats it with text arguments. Outcomes
        ''' return through UpdateStatusForSalesOrderChangesFromRALRIREN2QB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesOrderChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesOrderChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/GetSalesOrderChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal PageNumber As Integer, ByVal BlockSize As Integer, ByVal SyncID As Long) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)
        
        ''' <summary>
        ''' Sales-order outcomes under SyncID in SalesOrderUpdateStatusFromQB, sent as
        ''' ListOfSalesOrderUpdateStatusFromQB. The type differs from the sales-transaction status
        ''' type, so the compiler keeps the two groups apart, while the shared SyncID is the only
        ''' link between this call and the pull it answers.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesOrderChangesFromRALRIREN2QB", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesOrderChangesFromRALRIREN2QBResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateStatusForSalesOrderChangesFromRALRIREN2QBCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateStatusForSalesOrderChangesFromRALRIREN2QB(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal SyncID As Long, ByVal ListOfSalesOrderUpdateStatusFromQB As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderUpdateStatusFromQB)) As String
        
        ''' <summary>
        ''' Sales-order headers, header custom fields, lines and line custom fields go up as four
        ''' lists under one SyncID; each type is returned by the matching
        ''' GetSalesOrder...FromRALRIREN2SP pull. Live headers come back from
        ''' GetSalesOrderHeadersFromRALRIREN2SP and deleted ones from
        ''' GetDeletedSalesOrderHeadersFromRALRIREN2SP, both as SalesOrderHeaderFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateSalesOrdersFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateSalesOrdersFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB), ByVal headercfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderCustomFieldFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineFromQB), ByVal linecfs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderLineCustomFieldFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Build-assembly headers and lines go up as two lists under one SyncID, with no
        ''' custom-field lists. BuildAssemblyLineFromQB is returned by no operation in this
        ''' contract, and the live pull GetBuildAssembliesFromRALRIREN2SP returns
        ''' BuildAssemblyInfoFromQB rather than either pushed type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateBuildAssembliesFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateBuildAssembliesFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateBuildAssembliesFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateBuildAssembliesFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal headers As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyHeaderFromQB), ByVal lines As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.BuildAssemblyLineFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' UOM sets (incomingUOMSs) and units (incomingUOMUs) go up together under one SyncID.
        ''' UOMUnitFromQB is returned by no operation in this contract, and the live pull
        ''' GetUOMInfoFromRALRIREN2SP returns UOMInfoFromQB, so of the two pushed types only
        ''' UOMSetFromQB comes back directly from a pull.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateUOMSetsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateUOMSetsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incomingUOMSs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMSetFromQB), ByVal incomingUOMUs As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.UOMUnitFromQB), ByVal SyncID As Long) As String
        
        ''' <summary>
        ''' Returns List(Of String) rather than the single String of the other QB2RALRIREN pushes. Read
        ''' it as a list; a null result arrives as Nothing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecordsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecordsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedRecordsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateDeletedRecordsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String)
        
        ''' <summary>
        ''' Same argument and result types as UpdateDeletedRecordsFromQB2RALRIREN; only the operation
        ''' name separates transaction deletions from record deletions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransactionsFromQB2RALRIREN", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransactionsFromQB2RALRIRENResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/UpdateDeletedTransactionsFromQB2CISMCISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function UpdateDeletedTransactionsFromQB2RALRIREN(ByVal RALRIRENCompanyID As Integer, ByVal CISMPW As String, ByVal SoftwarePartnerID As Integer, ByVal SPPW As String, ByVal incoming As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB), ByVal SyncID As Long) As System.Collections.Generic.List(Of String)
        
        ''' <summary>
        ''' Takes no credentials and no arguments and returns a String whose text is set wholly by
        ''' the server, so it needs nothing from the settings calls and can run before them. Its
        ''' Action is under the ICISM_V0001_001_QB path, the last operation there before the
        ''' RestfulXML group begins.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/CheckDbConnection", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/CheckDbConnectionResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/ICISM_V0001_001_QB/CheckDbConnectionRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function CheckDbConnection() As String
        
        ''' <summary>
        ''' The Xml suffix only makes the operation name unique within the contract. Called through
        ''' this interface, it travels over whatever binding the configured endpoint uses. It
        ''' returns the same Date type as GetRALRIRENServerCurrentDateTime.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetRALRIRENServerCurrentDateTimeXml() As Date
        
        ''' <summary>
        ''' A Sub without IsOneWay is still request-reply. The call waits for an empty reply, and a
        ''' RALRIRENException fault still reaches the caller.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Sub CreateReferralSourceRecordXml(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String)
        
        ''' <summary>
        ''' No parameters and a String reply, so the request carries no company or partner context
        ''' from the client; the text returned is whatever the server produces. Its Action lies
        ''' under the RestfulXML path.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function AlertIfSyncingNotWorkingXml() As String
        
        ''' <summary>
        ''' Every argument is a String, including the company and partner IDs, so a company ID of 42
        ''' is passed as the text 42, and nothing on the client checks that the text parses as a
        ''' number. BeginDateSent2RALRIRENFromSP is a date written as text; the contract fixes no
        ''' format, so the caller must use one the server accepts. No typed operation in this
        ''' contract takes these arguments, so this string form is the only way to reach this
        ''' operation through the interface.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function ResetSPChangesXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal BeginDateSent2RALRIRENFromSP As String) As String
        
        ''' <summary>
        ''' Only the four credentials, all as Strings, with a String reply; the request holds
        ''' nothing beyond them, no confirmation or scope argument. The IDs go as text, so a partner
        ''' ID of 7 is sent as the text 7.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function DeleteTestCompanyDataXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As String
        
        ''' <summary>
        ''' String-typed settings call with no ResetVariables flag. It returns the same
        ''' RALRIRENCompanyInfo as the typed calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsXml(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' String-typed twin of GetCustomerInfoFromRALRIREN2SP. The first date is named CreateDT here,
        ''' so its element name differs from both typed customer calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB)
        
        ''' <summary>
        ''' String-typed version of GetParentCustomerListIDFromRALRIREN2SP. RALRIRENCompanyID and
        ''' SoftwarePartnerID are text here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String
        
        ''' <summary>
        ''' String-typed twin of GetDeletedCustomersFromRALRIREN2SP under the RestfulXML path:
        ''' PageNumber, BlockSize and DeletedDT are text, so the caller formats them and nothing on
        ''' the client validates them. It returns the same CustomerFromQB list as the typed call, so
        ''' one consumer can read either result. A typed caller switching to this form converts each
        ''' Integer and Date to a String, and the Date's text format then becomes the caller's
        ''' choice instead of the serializer's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)
        
        ''' <summary>
        ''' String twin of GetItemInfoFromRALRIREN2SP: the eleven Include flags become eleven
        ''' Strings, so the caller chooses their text and the compiler cannot catch a misspelling.
        ''' The first date is named CreateDT, not CreatedInQBDT, as in the customer-info twins, so
        ''' its element name differs from the typed call's. The result is the same ItemInfoFromQB
        ''' list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB)
        
        ''' <summary>
        ''' String twin of GetDeletedItemsFromRALRIREN2SP with PageNumber, BlockSize and DeletedDT
        ''' as text; it returns the same ItemFromQB list. A non-numeric PageNumber compiles and is
        ''' sent, since no check happens on the client.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)
        
        ''' <summary>
        ''' String twin of GetPaymentTermsFromRALRIREN2SP: the filters keep the typed call's names,
        ''' including CreatedInQBDT, unlike the customer-info and item-info twins that rename the
        ''' first date CreateDT. It returns the same PaymentTermFromQB list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' String twin of GetDeletedPaymentTermsFromRALRIREN2SP; DeletedDT is text in whatever
        ''' format the caller writes, and the reply is the same PaymentTermFromQB list as the typed
        ''' deletion pull.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' String twin of GetPriceLevelInfoFromRALRIREN2SP, with PriceLevelListID last and every
        ''' other filter as text. It returns PriceLevelInfoFromQB; neither string-typed group here
        ''' repeats GetPriceLevelsFromRALRIREN2SP or GetPriceLevelPerItemsFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB)
        
        ''' <summary>
        ''' String twin of GetDeletedPriceLevelsFromRALRIREN2SP, returning the same PriceLevelFromQB
        ''' list. With BlockSize as text, a value too large for an Integer, such as 3000000000,
        ''' still compiles and is sent; only the server can reject it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)
        
        ''' <summary>
        ''' String twin of GetSalesRepsFromRALRIREN2SP with the same element names and the same
        ''' SalesRepFromQB result. Every argument is a String, so the four dates, the paging values
        ''' and SalesRepListID can all be swapped positionally without a compile error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' String twin of GetDeletedSalesRepsFromRALRIREN2SP; the typed call sends DeletedDT as a
        ''' serialized Date, this one sends the caller's own text, so the two can reach the server
        ''' in different formats for the same moment.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' String twin of GetShipMethodsFromRALRIREN2SP, returning ShipMethodFromQB. Its Action is
        ''' under the RestfulXML path; the Json twin shares its parameter list but travels under
        ''' RestfulJson with its own Action, so the server treats them as two operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' String twin of GetDeletedShipMethodsFromRALRIREN2SP, returning ShipMethodFromQB like the
        ''' typed deletion pull. Nothing and an empty string for DeletedDT both compile; the former
        ''' goes as nil, the latter as an empty element.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' String twin of GetSalesTransactionsFromRALRIREN2SP. StartingTransactionDate is a String
        ''' here, not Nullable(Of Date), so absence can be sent as Nothing or as empty text, two
        ''' different XML forms; HeaderTxnID and TxnType keep their typed names. The result is the
        ''' same SalesTransactionInfoFromQB list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB)
        
        ''' <summary>
        ''' String twin of GetSalesTransactionChangesFromRALRIREN2QB, though its Action is under
        ''' RestfulXML rather than the QB path. SyncID is a Long in the typed call and text here, so
        ''' a value such as 5000000000, which would overflow an Integer, passes as long as the
        ''' caller writes all its digits. The result is the same SalesTransactionTableChangesFromSP
        ''' list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)
        
        ''' <summary>
        ''' String twin of GetDeletedSalesTransactionHeadersFromRALRIREN2SP; it keeps the element
        ''' name DeletedInQBDT and returns the same SalesTransactionHeaderFromQB list as the typed
        ''' call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' StartingOrderDate is a String here, unlike the Nullable(Of Date) in
        ''' GetSalesOrdersFromRALRIREN2SP.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB)
        
        ''' <summary>
        ''' String twin of GetSalesOrderChangesFromRALRIREN2QB, with SyncID as text instead of a
        ''' Long. It returns SalesOrderTableChangesFromSP, and outcomes for it go back through
        ''' UpdateStatusForSalesOrderChangesFromRALRIREN2QB, which takes SyncID as a Long; a caller
        ''' mixing the two forms must convert the same SyncID both ways without losing digits.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderChangesFromRALRIREN2QBRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)
        
        ''' <summary>
        ''' String twin of GetDeletedSalesOrderHeadersFromRALRIREN2SP, keeping the DeletedInQBDT
        ''' element name and the SalesOrderHeaderFromQB result. It is the last operation under the
        ''' RestfulXML path; the RestfulJson group follows.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)
        
        ''' <summary>
        ''' Json-path twin of GetCompanySettingsXml: the same four String credentials and the same
        ''' RALRIRENCompanyInfo result, but its Action is under RestfulJson, so it is a separate
        ''' operation to the server. The IDs go as text, so a company ID of 15 is sent as the text
        ''' 15 in a String element rather than as an int.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCompanySettingsJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsJson(ByVal RALRIRENCompanyID As String, ByVal CompanyPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo
        
        ''' <summary>
        ''' Like CreateReferralSourceRecordXml, this Sub is request-reply, so it blocks for the
        ''' empty reply and can raise a RALRIRENException fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/CreateReferralSourceRecordJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Sub CreateReferralSourceRecordJson(ByVal ReferralCode As String, ByVal Referrer As String, ByVal ReferringIP As String, ByVal Notes As String, ByVal CreatedACookie As String)
        
        ''' <summary>
        ''' Json twin of GetCustomerInfoFromRALRIREN2SPRestfulXml, including the CreateDT element name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetCustomerInfoFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB)
        
        ''' <summary>
        ''' Json twin of GetParentCustomerListIDFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetParentCustomerListIDFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal CustomerListID As String) As String
        
        ''' <summary>
        ''' Json twin of GetDeletedCustomersFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedCustomersFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)
        
        ''' <summary>
        ''' Include flags go as strings, the same as GetItemInfoFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetItemInfoFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreateDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ItemListID As String, ByVal IncludeInventory As String, ByVal IncludeNonInventory As String, ByVal IncludeService As String, ByVal IncludeDiscount As String, ByVal IncludeOtherCharge As String, ByVal IncludeAssembly As String, ByVal IncludeGroup As String, ByVal IncludePayment As String, ByVal IncludeSalesTaxItem As String, ByVal IncludeSalesTaxGroup As String, ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedItemsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedItemsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)
        
        ''' <summary>
        ''' Json twin of GetPaymentTermsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPaymentTermsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPaymentTermsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)
        
        ''' <summary>
        ''' Json twin of GetPriceLevelInfoFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetPriceLevelInfoFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedPriceLevelsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)
        
        ''' <summary>
        ''' Json twin of GetSalesRepsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesRepsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedSalesRepsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesRepsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)
        
        ''' <summary>
        ''' Json twin of GetShipMethodsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetShipMethodsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedShipMethodsFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedShipMethodsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)
        
        ''' <summary>
        ''' Json twin of GetSalesTransactionsFromRALRIREN2SPRestfulXml; StartingTransactionDate is text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesTransactionsFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal TxnType As String, ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)
        
        ''' <summary>
        ''' Json twin of GetSalesOrdersFromRALRIREN2SPRestfulXml; StartingOrderDate is text.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetSalesOrdersFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal CreatedInQBDT As String, ByVal ModifiedInQBDT As String, ByVal CreatedInCISMDT As String, ByVal ModifiedInCISMDT As String, ByVal HeaderTxnID As String, ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB)
        
        ''' <summary>
        ''' Json twin of GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml. No Json twins exist for
        ''' the SyncID change pulls in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJsonResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulJson/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJsonRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulJson(ByVal RALRIRENCompanyID As String, ByVal CISMPW As String, ByVal SoftwarePartnerID As String, ByVal SPPW As String, ByVal PageNumber As String, ByVal BlockSize As String, ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)
    End Interface
    
End Namespace
