Option Explicit On
Option Strict Off

Imports System


Namespace Interop.QBFC16

    ''' <summary>
    ''' Collects the requests sent in one round trip. It is made by CreateMsgSetRequest for a
    ''' country and version; each Append call adds one request and returns it for filling,
    ''' ClearRequests empties the set, and Attributes decides whether a failing request stops the
    ''' rest.
    ''' </summary>
    Public Interface IMsgSetRequest
        Function AppendCompanyQueryRq() As ICompanyQuery
        Function AppendCreditMemoAddRq() As ICreditMemoAdd
        Function AppendCreditMemoQueryRq() As ICreditMemoQuery
        Function AppendCustomerAddRq() As ICustomerAdd
        Function AppendCustomerQueryRq() As ICustomerQuery
        Function AppendCustomerTypeQueryRq() As ICustomerTypeQuery
        Function AppendDataExtAddRq() As IDataExtAdd
        Function AppendDataExtDefQueryRq() As IDataExtDefQuery
        Function AppendDataExtModRq() As IDataExtMod
        Function AppendEstimateAddRq() As IEstimateAdd
        Function AppendEstimateQueryRq() As IEstimateQuery
        Function AppendHostQueryRq() As IHostQuery
        Function AppendInventorySiteQueryRq() As IInventorySiteQuery
        Function AppendInvoiceAddRq() As IInvoiceAdd
        Function AppendInvoiceQueryRq() As IInvoiceQuery
        Function AppendItemQueryRq() As IItemQuery
        Function AppendItemSitesQueryRq() As IItemSitesQuery
        Function AppendJobTypeQueryRq() As IJobTypeQuery
        Function AppendListDeletedQueryRq() As IListDeletedQuery
        Function AppendPreferencesQueryRq() As IPreferencesQuery
        Function AppendPriceLevelQueryRq() As IPriceLevelQuery
        Function AppendPurchaseOrderQueryRq() As IPurchaseOrderQuery
        Function AppendReceivePaymentAddRq() As IReceivePaymentAdd
        Function AppendSalesOrderAddRq() As ISalesOrderAdd
        Function AppendSalesOrderQueryRq() As ISalesOrderQuery
        Function AppendSalesReceiptAddRq() As ISalesReceiptAdd
        Function AppendSalesReceiptQueryRq() As ISalesReceiptQuery
        Function AppendSalesRepQueryRq() As ISalesRepQuery
        Function AppendShipMethodQueryRq() As IShipMethodQuery
        Function AppendTermsQueryRq() As ITermsQuery
        Function AppendTxnDeletedQueryRq() As ITxnDeletedQuery
        Function AppendUnitOfMeasureSetQueryRq() As IUnitOfMeasureSetQuery
        ReadOnly Property Attributes As IRqAttributes
        Sub ClearRequests()
        ''' <summary>
        ''' Renders the whole request set as XML, which is written to the log when a query fails.
        ''' </summary>
        Function ToXMLString() As String
    End Interface

    ''' <summary>
    ''' Reply to DoRequests; ResponseList holds one response per appended request, so a set holding
    ''' a single request is read at index 0.
    ''' </summary>
    Public Interface IMsgSetResponse
        ReadOnly Property ResponseList As IResponseList
        Function ToXMLString() As String
    End Interface

    ''' <summary>
    ''' Base of every request, response and list object; Type tells which kind it is.
    ''' </summary>
    Public Interface IQBBase
        ReadOnly Property Type As IQBENObjectTypeType
    End Interface

    ''' <summary>
    ''' Drives the link to the company file: a connection is opened with an application ID and name
    ''' and a session begun on a file, then message sets are built by CreateMsgSetRequest and run by
    ''' DoRequests, and afterwards the session is ended and the connection closed.
    ''' </summary>
    Public Interface IQBSessionManager
        Sub BeginSession(companyFile As String, openMode As ENOpenMode)
        Sub CloseConnection()
        Function CreateMsgSetRequest(Country As String, qbXMLMajor As Short, qbXMLMinor As Short) As IMsgSetRequest
        Function DoRequests(request As IMsgSetRequest) As IMsgSetResponse
        Function DoRequestsFromXMLString(qbXMLRequest As String) As IMsgSetResponse
        Sub EndSession()
        Function GetCurrentCompanyFileName() As String
        Sub OpenConnection(appID As String, appName As String)
        Sub OpenConnection2(appID As String, appName As String, connType As ENConnectionType)
        ''' <summary>
        ''' Lists the qbXML versions the open session supports, from which the major and minor
        ''' numbers passed to CreateMsgSetRequest can be chosen.
        ''' </summary>
        Function QBXMLVersionsForSession() As String()
    End Interface

    ''' <summary>
    ''' Not an IQBBase: its Type holds the ENResponseType of the response, not an ENObjectType.
    ''' </summary>
    Public Interface IResponse
        ''' <summary>
        ''' Detail holds the typed result list and is cast by the caller; iteratorID and
        ''' iteratorRemainingCount are passed back to continue a batch until the count reaches 0. A
        ''' StatusCode of 1 means nothing matched.
        ''' </summary>
        ReadOnly Property Detail As IQBBase
        ReadOnly Property iteratorID As String
        ReadOnly Property iteratorRemainingCount As Integer
        ReadOnly Property StatusCode As Integer
        ReadOnly Property StatusMessage As String
        ReadOnly Property StatusSeverity As String
        ReadOnly Property Type As IQBENResponseTypeType
    End Interface

    Public Interface IResponseList
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IResponse
    End Interface

    Public Interface IRqAttributes
        Property OnError As ENRqOnError
    End Interface
End Namespace
