' Declares the service contract for a remote XML service; each method is one request-reply
' operation, and any of them may instead answer with a RALRIRENException fault. Three operations
' take no company credentials: one returns the server's Date, one records a referral and one
' returns a status String. The rest open with RALRIRENCompanyID, a company password argument
' (CompanyPW or CISMPW), SoftwarePartnerID and SPPW, and most of them then page through one record
' kind with PageNumber and BlockSize plus text filters. Each record kind has a pair of calls: one
' returns current records, filtered by created and modified times or by an ID, and the other
' returns records deleted since a given time. Sales transactions and sales orders also have change
' calls filtered by SyncID.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' ConfigurationName, not the CLR name ZaltaNex.RALRIREN.RestfulXML, is the contract name that
    ''' an endpoint in the configuration file must give, so the interface can be renamed without
    ''' touching config, but ConfigurationName cannot. Every Action below is spelled out in full, so
    ''' editing the contract Namespace leaves the Actions unchanged while still moving the request
    ''' and reply bodies into another XML namespace. Parameter names become the element names in the
    ''' request body, and their order sets the order of those elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="https://www.crikitsyncmanager.com/2015/06", ConfigurationName:="RALRIREN.RestfulXML")>  _
    Public Interface RestfulXML


        ''' <summary>
        ''' Each Action and ReplyAction must match the service exactly, and a mismatch surfaces only
        ''' when the call is made. The FaultContract lets callers catch FaultException(Of
        ''' RALRIRENException) with its detail. This call takes no arguments and is the only one that
        ''' returns a typed Date.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetRALRIRENServerCurrentDateTimeXmlRALRIRENExce" &  _
            "ptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetRALRIRENServerCurrentDateTimeXml() As Date

        ''' <summary>
        ''' Although declared as a Sub, this is request-reply because IsOneWay is not set. The
        ''' caller therefore waits for the reply and still receives a RALRIRENException fault. The
        ''' action strings split with &amp; must join into the exact original text, so a break
        ''' mid-word is harmless but changing a character is not.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/CreateReferralSourceRecordXmlRALRIRENExcep" & _
            "tionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")> _
        Sub CreateReferralSourceRecordXml(
                                          ByVal ReferralCode As String, _
                                          ByVal Referrer As String,
                                          ByVal ReferringIP As String,
                                          ByVal Notes As String,
                                          ByVal CreatedACookie As String)
        ''' <summary>
        ''' Takes no credentials and no filters and returns a plain String, so any meaning in its
        ''' text is set by the service and not by a type here. The fault Namespace ends in the
        ''' service's RALRIREN namespace, not ZaltaNex.RALRIREN, so the local exception class is
        ''' matched by that XML name and namespace, not by where the class lives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXmlResponse"), _
          System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/AlertIfSyncingNotWorkingXmlRALRIRENExceptio" & _
             "nFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>
        Function AlertIfSyncingNotWorkingXml() As String

        ''' <summary>
        ''' The second argument is named CompanyPW here and in the next two operations, but CISMPW
        ''' in the record queries. Because parameter names are request element names, the two
        ''' spellings are not interchangeable on the wire, even though a positional VB call never
        ''' shows them. BeginDateSent2RALRIRENFromSP is a String, so the caller chooses the date
        ''' text and any parsing happens on the service side.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/ResetSPChangesXmlRALRIRENExceptionFault", _
            Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function ResetSPChangesXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CompanyPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String, _
                ByVal BeginDateSent2RALRIRENFromSP As String) As String

        ''' <summary>
        ''' Takes the same four credential arguments, in the same order, as ResetSPChangesXml,
        ''' without the date. Every argument is a String, so swapping RALRIRENCompanyID and
        ''' SoftwarePartnerID still compiles; named arguments are the only guard. The String result
        ''' carries whatever outcome text the service sends.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/DeleteTestCompanyDataXmlRALRIRENExceptionFaul" & _
            "t", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function DeleteTestCompanyDataXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CompanyPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String) As String

        ' RALRIREN -> SOFTWARE PARTNER

        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCompanySettingsXmlRALRIRENExceptionFault", _
            Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCompanySettingsXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CompanyPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String) As ZaltaNex.RALRIREN.RALRIRENCompanyInfo

        ''' <summary>
        ''' PageNumber and BlockSize travel as text; whether pages count from 0 or 1, and how large
        ''' a block may be, is decided by the service. The date filters and CustomerListID are text
        ''' too. CreateDT is spelled this way here and in the item query, while later queries use
        ''' CreatedInQBDT, and each spelling is a distinct request element. The reply is a list of
        ''' CustomerInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetCustomerInfoFromRALRIREN2SPRestfulXmlRALRIRENExc" & _
            "eptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetCustomerInfoFromRALRIREN2SPRestfulXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CISMPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String, _
                ByVal PageNumber As String, _
                ByVal BlockSize As String, _
                ByVal CreateDT As String, _
                ByVal ModifiedInQBDT As String, _
                ByVal CreatedInCISMDT As String, _
                ByVal ModifiedInCISMDT As String, _
                ByVal CustomerListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerInfoFromQB)

        ''' <summary>
        ''' Takes only the credentials and one CustomerListID, and returns one String instead of a
        ''' list, so there is no PageNumber or BlockSize and nothing to page through.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestfulXmlRes" & _
            "ponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetParentCustomerListIDFromRALRIREN2SPRestful" & _
            "XmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetParentCustomerListIDFromRALRIREN2SPRestfulXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CISMPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String, _
                ByVal CustomerListID As String) As String


        ''' <summary>
        ''' Returns CustomerFromQB, not the CustomerInfoFromQB of the full customer query, and
        ''' filters only by DeletedDT, so a caller wanting both current and deleted customers makes
        ''' two calls with two result types. Its fault Action ends in CISMExceptionFault rather than
        ''' RALRIRENExceptionFault, while the fault Name stays RALRIRENException, so a text search
        ''' for one spelling misses the other.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedCustomersFromRALRIREN2SPRestfulXmlC" & _
            "ISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedCustomersFromRALRIREN2SPRestfulXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CISMPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String, _
                ByVal PageNumber As String, _
                ByVal BlockSize As String, _
                ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.CustomerFromQB)

        ''' <summary>
        ''' The widest call here takes 22 String parameters: the four credentials, the paging pair,
        ''' four date filters, ItemListID, then eleven Include flags, one per item kind. All of them
        ''' bind by position, so shifting one flag by a place still compiles but sends a different
        ''' item mix. Calling with named arguments such as IncludeService:= keeps each value on its
        ''' own element.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetItemInfoFromRALRIREN2SPRestfulXmlRALRIRENExcept" & _
            "ionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetItemInfoFromRALRIREN2SPRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal CreateDT As String, _
                    ByVal ModifiedInQBDT As String, _
                    ByVal CreatedInCISMDT As String, _
                    ByVal ModifiedInCISMDT As String, _
                    ByVal ItemListID As String, _
                    ByVal IncludeInventory As String, _
                    ByVal IncludeNonInventory As String, _
                    ByVal IncludeService As String, _
                    ByVal IncludeDiscount As String, _
                    ByVal IncludeOtherCharge As String, _
                    ByVal IncludeAssembly As String, _
                    ByVal IncludeGroup As String, _
                    ByVal IncludePayment As String, _
                    ByVal IncludeSalesTaxItem As String, _
                    ByVal IncludeSalesTaxGroup As String, _
                    ByVal IncludeSubtotal As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemInfoFromQB)

        ''' <summary>
        ''' Has the same seven-argument shape as the deleted-customers call and returns ItemFromQB
        ''' rather than ItemInfoFromQB. None of the item query's Include flags appear here, so this
        ''' call cannot be narrowed by item kind.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedItemsFromRALRIREN2SPRestfulXmlRALRIRENEx" & _
            "ceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedItemsFromRALRIREN2SPRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ItemFromQB)

        ''' <summary>
        ''' The date filters here are CreatedInQBDT and ModifiedInQBDT, not the CreateDT of the
        ''' customer and item queries, and they are separate request elements, so an argument list
        ''' copied from those queries needs its names checked. PaymentTermFromQB is also what the
        ''' deleted-terms call returns. The fault Action ends in CISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPaymentTermsFromRALRIREN2SPRestfulXmlCISME" & _
            "xceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPaymentTermsFromRALRIREN2SPRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal CreatedInQBDT As String, _
                    ByVal ModifiedInQBDT As String, _
                    ByVal CreatedInCISMDT As String, _
                    ByVal ModifiedInCISMDT As String, _
                    ByVal PaymentTermListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)

        ''' <summary>
        ''' Returns the same PaymentTermFromQB type as the full query, unlike customers and items,
        ''' where the deleted call has its own type. Code that holds both lists cannot tell a
        ''' deleted term from a live one by type alone and must go by which call produced the list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml" & _
            "RALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPaymentTermsFromRALRIREN2SPRestfulXml( _
                  ByVal RALRIRENCompanyID As String, _
                  ByVal CISMPW As String, _
                  ByVal SoftwarePartnerID As String, _
                  ByVal SPPW As String, _
                  ByVal PageNumber As String, _
                  ByVal BlockSize As String, _
                  ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PaymentTermFromQB)

        ''' <summary>
        ''' Has the same eleven-argument shape as the payment-terms query (four credentials, two
        ''' paging values, four dates and an ID), with PriceLevelListID last. Its result type,
        ''' PriceLevelInfoFromQB, differs from the PriceLevelFromQB that the deleted call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetPriceLevelInfoFromRALRIREN2SPRestfulXmlRALRIREN" & _
            "ExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetPriceLevelInfoFromRALRIREN2SPRestfulXml( _
                     ByVal RALRIRENCompanyID As String, _
                     ByVal CISMPW As String, _
                     ByVal SoftwarePartnerID As String, _
                     ByVal SPPW As String, _
                     ByVal PageNumber As String, _
                     ByVal BlockSize As String, _
                     ByVal CreatedInQBDT As String, _
                     ByVal ModifiedInQBDT As String, _
                     ByVal CreatedInCISMDT As String, _
                     ByVal ModifiedInCISMDT As String, _
                     ByVal PriceLevelListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelInfoFromQB)

        ''' <summary>
        ''' Takes seven arguments ending with DeletedDT and has no ID filter, so it cannot ask for
        ''' one price level. Its fault Action is another that ends in CISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedPriceLevelsFromRALRIREN2SPRestfulXmlC" & _
            "ISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedPriceLevelsFromRALRIREN2SPRestfulXml( _
                        ByVal RALRIRENCompanyID As String, _
                        ByVal CISMPW As String, _
                        ByVal SoftwarePartnerID As String, _
                        ByVal SPPW As String, _
                        ByVal PageNumber As String, _
                        ByVal BlockSize As String, _
                        ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.PriceLevelFromQB)

        ''' <summary>
        ''' Same shape as the payment-terms and price-level queries, with SalesRepListID last. As
        ''' with payment terms, the full and deleted sales-rep calls both return SalesRepFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesRepsFromRALRIREN2SPRestfulXmlRALRIRENExcep" & _
            "tionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesRepsFromRALRIREN2SPRestfulXml( _
                        ByVal RALRIRENCompanyID As String, _
                        ByVal CISMPW As String, _
                        ByVal SoftwarePartnerID As String, _
                        ByVal SPPW As String, _
                        ByVal PageNumber As String, _
                        ByVal BlockSize As String, _
                        ByVal CreatedInQBDT As String, _
                        ByVal ModifiedInQBDT As String, _
                        ByVal CreatedInCISMDT As String, _
                        ByVal ModifiedInCISMDT As String, _
                        ByVal SalesRepListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)

        ''' <summary>
        ''' Returns SalesRepFromQB, the same type as the full query, filtered only by DeletedDT; its
        ''' fault Action ends in CISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesRepsFromRALRIREN2SPRestfulXmlCIS" & _
            "MExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesRepsFromRALRIREN2SPRestfulXml( _
                        ByVal RALRIRENCompanyID As String, _
                        ByVal CISMPW As String, _
                        ByVal SoftwarePartnerID As String, _
                        ByVal SPPW As String, _
                        ByVal PageNumber As String, _
                        ByVal BlockSize As String, _
                        ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesRepFromQB)

        ''' <summary>
        ''' Same eleven-argument shape as the other list queries, with ShipMethodListID last;
        ''' ShipMethodFromQB is shared with the deleted ship-methods call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetShipMethodsFromRALRIREN2SPRestfulXmlRALRIRENEx" & _
            "ceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetShipMethodsFromRALRIREN2SPRestfulXml( _
                     ByVal RALRIRENCompanyID As String, _
                     ByVal CISMPW As String, _
                     ByVal SoftwarePartnerID As String, _
                     ByVal SPPW As String, _
                     ByVal PageNumber As String, _
                     ByVal BlockSize As String, _
                     ByVal CreatedInQBDT As String, _
                     ByVal ModifiedInQBDT As String, _
                     ByVal CreatedInCISMDT As String, _
                     ByVal ModifiedInCISMDT As String, _
                     ByVal ShipMethodListID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)

        ''' <summary>
        ''' For ship methods, sales reps and payment terms, the deleted call reuses the full query's
        ''' type; customers, items and price levels each have a separate deleted type. Code that
        ''' maps replies should follow that split.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedShipMethodsFromRALRIREN2SPRestfulXm" & _
            "lRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedShipMethodsFromRALRIREN2SPRestfulXml( _
                      ByVal RALRIRENCompanyID As String, _
                      ByVal CISMPW As String, _
                      ByVal SoftwarePartnerID As String, _
                      ByVal SPPW As String, _
                      ByVal PageNumber As String, _
                      ByVal BlockSize As String, _
                      ByVal DeletedDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.ShipMethodFromQB)

        ''' <summary>
        ''' Takes thirteen arguments: the usual filters with HeaderTxnID in the ID slot, then
        ''' TxnType and StartingTransactionDate. Neither extra parameter is Optional, so an argument
        ''' list copied from another query will not compile until both are added. The reply is
        ''' SalesTransactionInfoFromQB, and the fault Action ends in CISMExceptionFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionsFromRALRIREN2SPRestfulXmlCI" & _
            "SMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionsFromRALRIREN2SPRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal CreatedInQBDT As String, _
                    ByVal ModifiedInQBDT As String, _
                    ByVal CreatedInCISMDT As String, _
                    ByVal ModifiedInCISMDT As String, _
                    ByVal HeaderTxnID As String, _
                    ByVal TxnType As String, _
                    ByVal StartingTransactionDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionInfoFromQB)

        ''' <summary>
        ''' The name says RALRIREN2QB where its neighbours say RALRIREN2SP. It is fixed by the Action string
        ''' and cannot be renamed alone. The filter is a SyncID instead of dates, and the
        ''' ReplyAction is split across lines.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestfulXmlRes" & _
            "ponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesTransactionChangesFromRALRIREN2QBRestful" & _
            "XmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesTransactionChangesFromRALRIREN2QBRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionTableChangesFromSP)

        ''' <summary>
        ''' Filters by DeletedInQBDT, while the list-record deleted calls use DeletedDT; the element
        ''' names differ on the wire, so one named-argument helper cannot serve both. It returns
        ''' SalesTransactionHeaderFromQB, a different type from the full transaction query.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulX" & _
            "mlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesTransactionHeadersFromRALRIREN" & _
            "2SPRestfulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesTransactionHeadersFromRALRIREN2SPRestfulXml( _
                      ByVal RALRIRENCompanyID As String, _
                      ByVal CISMPW As String, _
                      ByVal SoftwarePartnerID As String, _
                      ByVal SPPW As String, _
                      ByVal PageNumber As String, _
                      ByVal BlockSize As String, _
                      ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesTransactionHeaderFromQB)

        ''' <summary>
        ''' Takes twelve arguments: like the transaction query but with StartingOrderDate and no
        ''' TxnType, so the transaction call's argument list cannot be reused here unchanged. The
        ''' reply is SalesOrderInfoFromQB.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXmlResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrdersFromRALRIREN2SPRestfulXmlRALRIRENExc" & _
            "eptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrdersFromRALRIREN2SPRestfulXml( _
                ByVal RALRIRENCompanyID As String, _
                ByVal CISMPW As String, _
                ByVal SoftwarePartnerID As String, _
                ByVal SPPW As String, _
                ByVal PageNumber As String, _
                ByVal BlockSize As String, _
                ByVal CreatedInQBDT As String, _
                ByVal ModifiedInQBDT As String, _
                ByVal CreatedInCISMDT As String, _
                ByVal ModifiedInCISMDT As String, _
                ByVal HeaderTxnID As String, _
                ByVal StartingOrderDate As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderInfoFromQB)

        ''' <summary>
        ''' Like the transaction changes call, this uses the RALRIREN2QB name and a SyncID filter. Its
        ''' ReplyAction is split across lines and must stay identical when joined.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXmlResp" & _
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetSalesOrderChangesFromRALRIREN2QBRestfulXmlC" & _
            "ISMExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetSalesOrderChangesFromRALRIREN2QBRestfulXml( _
                    ByVal RALRIRENCompanyID As String, _
                    ByVal CISMPW As String, _
                    ByVal SoftwarePartnerID As String, _
                    ByVal SPPW As String, _
                    ByVal PageNumber As String, _
                    ByVal BlockSize As String, _
                    ByVal SyncID As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderTableChangesFromSP)

        ''' <summary>
        ''' Has the same seven-argument shape and DeletedInQBDT filter as the deleted transaction
        ''' headers and returns SalesOrderHeaderFromQB. Together with the full query and the SyncID
        ''' change call, it gives sales orders three views: current records, changes, and deletions.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml", ReplyAction:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml" & _
            "Response"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ZaltaNex.RALRIREN.RALRIRENException), Action:="https://www.crikitsyncmanager.com/2015/06/RestfulXML/GetDeletedSalesOrderHeadersFromRALRIREN2SPRestf" & _
            "ulXmlRALRIRENExceptionFault", Name:="RALRIRENException", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
        Function GetDeletedSalesOrderHeadersFromRALRIREN2SPRestfulXml( _
                      ByVal RALRIRENCompanyID As String, _
                      ByVal CISMPW As String, _
                      ByVal SoftwarePartnerID As String, _
                      ByVal SPPW As String, _
                      ByVal PageNumber As String, _
                      ByVal BlockSize As String, _
                      ByVal DeletedInQBDT As String) As System.Collections.Generic.List(Of ZaltaNex.RALRIREN.SalesOrderHeaderFromQB)

    End Interface

End Namespace
