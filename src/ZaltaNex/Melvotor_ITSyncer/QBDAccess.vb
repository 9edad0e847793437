'
' QuickBooks Access Module Provides facilities for interacting with QuickBooks.
'
Imports ZaltaNex.Melvotor_ITSyncer
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography
Imports System.Threading
Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Linq
Imports ZaltaNex
Imports Interop.QBFC16


Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess
    '****************************************************************************
    ' Global constants for QuickBooks error handling
    Public Const bClipBoardDisabled As Boolean = False

    'QBFC error messages
    Public Const qbErrNotInVer As Integer = -2147220725
    'QBFC error messages
    Public Const qbErrCommErr As Integer = -2147220477 'user deleted a company file while connected

    Public Const QBErrQBOENotInVer As Integer = -2147220734 'invalid XML (QBOE) version
    'Connector Error messages
    Public Const qbErrTimeOut As Integer = -2146697205 'QB Timeout
    Public Const qbErrConnectLost As Integer = -2147220735
    'Online Edition Error messges
    '-425 = Requested QuickBooks window not found, i.e Login window.
    Public Const qbErrOENoConn As Integer = -2147220448 'No connection to QBOE.  Log into QBOE.
    'Online Edition Error message
    Public Const qbErrIgnore As Integer = 530 'Ignor this as the QBOE does not always support the entire record
    ''' <summary>
    ''' This has the same value as qbErrMessageNotSupported.
    ''' </summary>
    Public Const qbErrNotsupported As Integer = 1030 'Item and Message not supported. Ignore
    Public Const qbErrItOE As Integer = -2147467261
    Public Const qbErrXML As Integer = -2147220480 'XML parse error or bad data
    Public Const qbErrWrongCountry As Integer = -2147220445 'Not supported for the country edition of QB installed
    Public Const QBErrWrongCompany As Integer = -2147220470 'Unable to connect to QB company
    Public Const qbErrCountryNotKnown As Integer = -2147220718 'QuickBooks is not installed in system registry. QB or QBOE
    Public Const qbErrNotAuth As Integer = -2147220460
    Public Const qbErrNotAuth2 As Integer = -2147220454
    Public Const qbErrNotOpen As Integer = -2147220457
    Public Const qbErrNotUp As Integer = -2147220458
    Public Const qbErrNotUp2 As Integer = -2147220472
    Public Const qbErrAlreadyInList As Integer = 3100
    Public Const qbErrFieldNoSupported As Integer = 530 'the Ignor this as the QBOE does not always support the entire record
    Public Const qbErrMessageNotSupported As Integer = 1030
    ''' <summary>
    ''' This equals ErrFunctionNotSupported438, the Visual Basic run-time error for a property or
    ''' method an object does not support.
    ''' </summary>
    Public Const qbErrFldNotSupported As Integer = 438
    ''' <summary>
    ''' This is the Visual Basic run-time error raised when an ActiveX component cannot create an
    ''' object.
    ''' </summary>
    Public Const ErrActiveXNotInstalled As Short = 429
    Public Const ErrFunctionNotSupported438 As Short = 438

    ''' <summary>
    ''' This is an alias, so a test against it also matches qbErrCommErr.
    ''' </summary>
    Public Const QBErrCouldNotAsIs As Integer = qbErrCommErr

    ' Global constants for QuickBooks error handling
    'QBFC error messages
    Public Const qbErrStringTooLong As Integer = -2147220732

    Public Const qbErrQBOEConnNotInstalled = -2147220728
    Public Const PaySalesTaxDontKnowCon As Short = -33


    'Global constants For Quickbooks error handling
    Public Const qbErrNotStarted = qbErrNotUp
    Public Const qbErrNeedsConnector = -2147220433
    ''' <summary>
    ''' This has the same value as qbErrWrongCountry.
    ''' </summary>
    Public Const qbErrWrongVer = qbErrWrongCountry
    ''' <summary>
    ''' qbErrOELoginFailed and qbErrOEUnexceptedTag share the value of qbErrConnectLost, so a check
    ''' on the code cannot tell these three apart.
    ''' </summary>
    Public Const qbErrOELoginFailed As Integer = qbErrConnectLost
    Public Const qbErrOEUnexceptedTag = qbErrConnectLost

    Private Const TheDeveloper2 = "Developed by LorveTor "

    Private Const accntAP = "QuickBooks"

    '****************************************************************************
    ' Constants specific to QuickBooks
    '****************************************************************************
    Public Const ThisQBVerMajor As Short = 13
    Public Const ThisQBVerMinor As Short = 0
    Public Const CountryMaxQBMax As Short = 8
    ''' <summary>
    ''' These hold the same 13.0 as ThisQBVerMajor and ThisQBVerMinor. InvoiceQuerySub builds its
    ''' request set from qbMaj and qbMin instead.
    ''' </summary>
    Public Const qbVerMyMajor As Short = 13
    Public Const qbVerMyMinor As Short = 0

    '****************************************************************************
    ' General constants
    '****************************************************************************
    Private Const NIL = ""
    Private Const SP = " "
    Private Const Warning = "WARNING"
    Private Const Crit = "CRITICAL"
    Private Const US = "US"
    Private Const UK = "UK"
    Private Const NZ = "NZ"
    Private Const AU = "AU"
    Private Const SN = "SN"
    Private Const Canadian = "CA"
    Private Const DefaultCountry = US
    '****************************************************************************
    ' RALRIREN access to Quickbooks
    '****************************************************************************
    Public TermsCollection As Collection
    Public SalesRepCollection As Collection
    Public CustomerCollection As Collection
    Public ItemCollection As Collection
    Public UOMCollection As Collection
    Private DefaultNonTaxableSalesTaxCodeRef As String
    Private DefaultItemSalesTax As String
    Private DefaultNonTaxableSalesTaxCode As String
    Private DefaultTaxableSalesTaxCode As String
    Private ThisITemNdx As Integer
    Public ItemInventoryCollection As Collection
    Public CustomerRetListOf As List(Of ICustomerRet)
    Public InvoiceRetCol As Collection
    Public SalesReceiptRetCol As Collection
    Public EstimateRetCol As Collection
    Public SalesOrderRetCol As Collection
    Public CreditMemoRetCol As Collection

    '****************************************************************************
    ' Quickbooks sample company flag
    '****************************************************************************
    Public IsSampleCompany As Boolean
    Private SupQtyTypesAR() As ENORItemRet
    ''' <summary>
    ''' Together with qbMin, this is passed as the qbXML version to every request set created in
    ''' InvoiceQuerySub.
    ''' </summary>
    Private qbMaj As Short
    Private qbMin As Short
    Private ThisStoreNdx As Integer

    Private InCnt As Integer
    Private InCntWorkingOn As Integer
    Private TheDebugFN As String
    Private TheDebugFFN As String
    Private SaveTheDebugFFN As String


    '****************************************************************************
    ' Other Quickbooks modules for following QuickBooks data
    '****************************************************************************
    Public qbVerMajor As Short
    Public qbVerMinor As Short
    Public qbXMLMaxVerMajor As Short
    Public qbXMLMaxVerMinor As Short
    Public ItemMaxLen As Short
    Public NameMaxLen As Short
    Public ClassNameMaxLen As Integer
    Private ReqMinLen As Integer
    '****************************************************************************
    'Purpose: save to compare to to determine DoChgOrNothing value
    '****************************************************************************
    Private B As Boolean
    Private B1 As Boolean
    Private B2 As Boolean
    Private B3 As Boolean
    Private B4 As Boolean
    Private B5 As Boolean
    Private V As Object
    Private V1 As Object
    Private V2 As Object
    Private V3 As Object
    Private V4 As Object
    Private V5 As Object
    Private IsNotUsingCustomerTaxCode As Boolean
    Private IsNotUsingVendorTaxCode As Boolean
    '****************************************************************************
    'Purpose: flag that indicates that Amount fields include tax and this will not work in RALRIREN
    '****************************************************************************
    Private IsNotUsingAmountsIncludeTax As Boolean
    '****************************************************************************
    'Purpose: flag that indicates currency to use
    '****************************************************************************
    Private CurrencyHomeName As String
    Public bQBOthersNotSupported As Boolean
    Public bQBLineDEsNotSupported As Boolean
    Public bIterationNotSupported As Boolean
    Public IncludeRetElementsNOTSupported As Boolean
    Public IsInventorySitesSupported As Boolean
    Public IsItemSitesSupported As Boolean
    Public bCanDoCC As Boolean
    Private SkipSPLs As Boolean
    Private bStopIgnore As Boolean
    Public HowPaySalesTax As ENPaySalesTax
    Public PaySalesTax As Short
    Public CompanyRet As ICompanyRet
    Public CompanyPhone As String
    Public CompanyLegalProvince As String
    Public CompanyProvince As String
    Public CompanyLegalState As String
    Public CompanyLegalAddr4 As String
    Public CompanyLegalAddr2 As String
    Public CompanyCountry As String
    Public CompanyState As String
    Public CompanyAddr4 As String
    Public CompanyAddr2 As String
    Public CompanyLegalName As String
    Public CompanyAddr1 As String
    Public CompanyAddr3 As String
    Public CompanyCity As String
    Public CompanyPostalCode As String
    Public CompanyLegalAddr1 As String
    Public CompanyLegalAddr3 As String
    Public CompanyLegalCity As String
    Public CompanyLegalPostalCode As String
    Public CompanyWebSite As String
    Public CompanyEmail As String
    Public CompanyFax As String
    Public CompanyLegalCountry As String
    '****************************************************************************
    ' Variables used to keep track of QB operational steps
    '****************************************************************************
    Public QBOpened As Boolean
    Private bAnyTransErrs As Boolean
    Private MainComplete As Boolean
    Private D4, D2, D, D1, D3, D5 As Double
    '****************************************************************************
    ' Flag set to denote that we should be working with QuickBooks Online Edition
    ' for this import/export.
    '****************************************************************************
    Private DoingQBOE As Boolean
    '****************************************************************************
    ' Customer Custom fields storage array TypeOfld_IDS from MySQL
    '****************************************************************************
    Public CustFldAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array Typeof FIeld Data from MySQL
    '****************************************************************************
    Public CustFldTypeAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array Typeof FIeld format from MySQL
    '****************************************************************************
    Public CustFldFormatAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array user fieldname  from MySQL
    '****************************************************************************
    Public CustFldUserAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array Is the Field Required during List action, from MySQL
    '****************************************************************************
    Public CustFldListRequiredAR() As Boolean
    '****************************************************************************
    ' Customer Custom fields storage array Is the Field Required during Txn Add/Mod actions, from MySQL
    '****************************************************************************
    Public CustFldTxnRequiredAR() As Boolean
    '****************************************************************************
    ' Provide Index Pointers to below variables
    '****************************************************************************
    Public cf4Indx As Short
    '****************************************************************************
    ' Provide Index Pointer to variable number
    '****************************************************************************
    Public CFndx As Short
    '****************************************************************************
    ' Provide Index Pointer to variable number
    '****************************************************************************
    Public cf4Cndx As Short
    '****************************************************************************
    ' Item Custom fields storage array TypeOfld_IDS from MySQL
    '****************************************************************************
    Public CustFld4ItemsAR() As String
    '****************************************************************************
    ' Item Custom fields storage array Typeof FIeld Data from MySQL
    '****************************************************************************
    Public CustFld4ItemsTypeAR() As String
    '****************************************************************************
    ' Item Custom fields storage array Typeof FIeld format from MySQL
    '****************************************************************************
    Public CustFld4ItemsFormatAR() As String
    '****************************************************************************
    ' Item Custom fields storage array user fieldname  from MySQL
    '****************************************************************************
    Public CustFld4ItemsUserAR As String
    '****************************************************************************
    ' Item Custom fields storage array Is the Field Required during List action, from MySQL
    '****************************************************************************
    Public CustFld4ItemsListRequiredAR() As Boolean
    '****************************************************************************
    ' Item Custom fields storage array Is the Field Required during Txn Add/Mod actions, from MySQL
    '****************************************************************************
    Public CustFld4ItemsTxnRequiredAR() As Boolean
    '****************************************************************************
    ' Customer Custom fields storage array TypeOfld_IDS from MySQL
    '****************************************************************************
    Public CustFld4CustAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array Typeof FIeld Data from MySQL
    '****************************************************************************
    Public CustFld4CustTypeAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array Typeof FIeld format from MySQL
    '****************************************************************************
    Public CustFld4CustFormatAR() As String
    '****************************************************************************
    ' Customer Custom fields storage array user fieldname  from MySQL
    '****************************************************************************
    Public CustFld4CustUserAR As String
    '****************************************************************************
    ' Customer Custom fields storage array Is the Field Required during List action, from MySQL
    '****************************************************************************
    Public CustFld4CustListRequiredAR() As Boolean
    '****************************************************************************
    ' Customer Custom fields storage array Is the Field Required during Txn Add/Mod actions, from MySQL
    '****************************************************************************
    Public CustFld4CustTxnRequiredAR() As Boolean
    '****************************************************************************
    'QuickBooks code seems simple enough. Tou set up a request set. Into that
    'set you add the individual query or request being made. That request set is
    'then sent to QuickBooks (or "passed to the session manager"), QuickBooks
    'processes it and returns a response set. That response set is comprised of
    'responses from each request you sent. If you asked three questions you'll
    'get three responses.
    '
    'To make that happen we must set up a Request Message Set object to contain
    'our requests. The response is stored in another object - the Response
    'Message Set - all QuickBooks requests have their own pair of these
    'request/response objects.
    '****************************************************************************
    '****************************************************************************
    ' QuickBooks Journal Entry Requests
    '****************************************************************************
    Public RequestMsgSetJE As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Customer Requests
    '****************************************************************************
    Public RequestMsgSet As IMsgSetRequest
    Public RequestMsgSetBill As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Vendor Requests
    '****************************************************************************
    Public RequestMsgSet1 As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Roles Requests
    '****************************************************************************
    Public RequestMsgSetV As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Employee Requests
    '****************************************************************************
    Public RequestMsgSetI As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Journal Entries
    '****************************************************************************
    Public RequestMsgSetD As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks PurchaseOrders
    '****************************************************************************
    Public RequestMsgSetP As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Purchases
    '****************************************************************************
    Public RequestMsgSetPurchase As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Invoices
    '****************************************************************************
    Public RequestMsgSetQ As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Estimates
    '****************************************************************************
    Public RequestMsgSetE As IMsgSetRequest
    Public RequestMsgSetTQ As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks TimeTracking
    '****************************************************************************
    Public RequestMsgSetX As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks Credit Memos
    '****************************************************************************
    Public RequestMsgSetPO As IMsgSetRequest
    '****************************************************************************
    ' QuickBooks P & L Report
    '****************************************************************************
    Public RequestMsgSetRpt As IMsgSetRequest
    Public RequestMsgSetRefund As IMsgSetRequest
    Public RequestMsgSetOn As IMsgSetRequest
    Public RequestMsgSetTT As IMsgSetRequest
    Public RequestMsgSetVM As IMsgSetRequest
    Public RequestMsgSetheck As IMsgSetRequest

    Public ResponseMsgSetJE As IMsgSetResponse
    Public ResponseMsgSetBill As IMsgSetResponse
    Public ResponseMsgSet1 As IMsgSetResponse
    Public ResponseMsgSetV As IMsgSetResponse
    Public ResponseMsgSetI As IMsgSetResponse
    Public ResponseMsgSetQ As IMsgSetResponse
    Public ResponseMsgSetE As IMsgSetResponse
    Public ResponseMsgSet As IMsgSetResponse
    Public ResponseMsgSetP As IMsgSetResponse
    Public ResponseMsgSetPurchase As IMsgSetResponse
    Public ResponseMsgSetD As IMsgSetResponse
    Public ResponseMsgSetTQ As IMsgSetResponse
    Public ResponseMsgSetX As IMsgSetResponse
    Public ResponseMsgSetPO As IMsgSetResponse
    Public ResponseMsgSetRpt As IMsgSetResponse
    Public ResponseMsgSetRefund As IMsgSetResponse
    Public ResponseMsgSetOn As IMsgSetResponse
    Public ResponseMsgSetTT As IMsgSetResponse
    Public ResponseMsgSetVM As IMsgSetResponse
    Public HostResponse As IHostRet
    ''' <summary>
    ''' InvoiceQuerySub assigns this, so it holds the last query's response after that function
    ''' returns.
    ''' </summary>
    Public Response As IResponse
    Public ResponseList As IResponseList
    Public CompanyQuery As ICompanyQuery
    Public PreferencesRet As IPreferencesRet
    Private CustomerQuery As ICustomerQuery
    Private InvoiceAdd As IInvoiceAdd
    Private InvoiceLineAdd As IInvoiceLineAdd
    Private InvoiceQuery As IInvoiceQuery
    Private orInvoiceLineAdd As IORInvoiceLineAdd
    Private SalesReceiptLineGroupRet As ISalesReceiptLineGroupRet
    Public SalesTaxCodeRetCol As Collection

    Public SalesTaxCodeNameAR() As String
    Public SalesTaxCodeListIdAR() As String
    Public SalesTaxCodeIsTaxableAR() As Boolean
    Public SalesTaxCodeNdx As Integer
    Public Product As String = "Melvotor-IT"
    Public Program As String = Product
    ''' <summary>
    ''' The price format always shows five decimals, matching PriceDecimals. For example, 12.5
    ''' becomes "12.50000".
    ''' </summary>
    Public FormatPrice As String = "0.00000"
    ''' <summary>
    ''' The cost format shows at least two and up to five decimals. For example, 12.5 becomes
    ''' "12.50" and 1.234567 becomes "1.23457".
    ''' </summary>
    Public FormatCost As String = "0.00###"
    ''' <summary>
    ''' The quantity format rounds to a whole number. For example, 2.6 becomes "3".
    ''' </summary>
    Public FormatQty As String = "0"
    Public PriceDecimals As Short = 5

    Public ItemRetCollection As Collection = Nothing
    Public CustomerRetCollection As Collection = Nothing
    Public QBEdition As ENQuickBooksEdition = ENQuickBooksEdition.qbeUS
    Public DataExtMaxLen As Short = 30
    Public iDocNumMaxLen As Short = 11
    Public QBMaxAddrLen As Short = 50

    '****************************************************************************
    ' Global storage for common error message
    '****************************************************************************
    Private Msg As String = ""

    '****************************************************************************
    ' Global storage for the name of QuickBooks company which is actually the
    ' full QBFC path to the QB company file
    '****************************************************************************
    Public QBCompanyName As String = ""
    Public QBCompanyFileNameCurr As String = ""   'Control the Company Reading a file
    Public QBCompanyFileNameCurrTLG As String = "" 'Control the Company Creating a Reciept
    '****************************************************************************
    ' Global storage for the full name of QuickBooks company file
    '****************************************************************************
    Public QBCompFile As String = ""

    '****************************************************************************
    ' Global variable to keep track of the whether an application is currently
    ' connected to QuickBooks or not
    '****************************************************************************
    Public SessionStarted As Boolean = False
    '****************************************************************************
    ' Global variable to keep track of the whether a request/QB window is open or
    ' not
    '****************************************************************************
    Public ConnectionOpened As Boolean = False
    '****************************************************************************
    ' Global storage for the QBFC Request Processor for QuickBooks
    '****************************************************************************
    Public QBSessionManager As IQBSessionManager = Nothing
    '****************************************************************************
    ' Global storage for variables which control what messages to display during
    ' QuickBooks processing
    '****************************************************************************
    Public DebugLevel As Integer = 5
    '****************************************************************************
    ' Global storage for the version of this program
    '****************************************************************************
    Private AppVer As String = My.Application.Info.Version.ToString
    '****************************************************************************
    ' Global storage for this application's name
    '****************************************************************************
    Public cAppName As String = "Melvotor-IT Sync Manager"
    '****************************************************************************
    ' Global Storage for understanding what country we are running in
    '****************************************************************************
    Public QBCountry As String = ""
    '****************************************************************************
    'To store QB's version of their country
    '****************************************************************************
    Public UseQBCountry As String = ""
    '****************************************************************************
    ' Global storage so we know what we are doing if there is an error
    '****************************************************************************
    Dim Doing As String = ""
    Dim EditSequence As String = ""
    Dim TxnId As String = ""
    Dim TxnLineID As String = ""
    Dim ListId As String = ""

    '****************************************************************************
    ' Queries QuickBooks for invoices by customer, list ID, modified date range or
    ' transaction date and passes the results on to the RALRIREN data lists
    '****************************************************************************
    Public Function InvoiceQuerySub(Optional ByRef pSalesTransactionHeaderFromQBLO As List(Of RALRIREN.SalesTransactionHeaderFromQB) = Nothing,
                                    Optional ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB) = Nothing,
                                    Optional ByRef pSalesTransactionLineFromQBLO As List(Of RALRIREN.SalesTransactionLineFromQB) = Nothing,
                                    Optional ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB) = Nothing,
                                    Optional ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB) = Nothing,
                                    Optional ByVal pName As String = "",
                                    Optional ByVal pActive As ENActiveStatus = ENActiveStatus.asAll,
                                    Optional ByVal pMatchCriterion As String = "",
                                    Optional ByVal pListID As String = "",
                                    Optional ByVal pFromTxnDate As String = "",
                                    Optional ByVal pFromModDate As String = "",
                                    Optional ByVal pFromModTime As String = "",
                                    Optional ByVal pToModDate As String = "",
                                    Optional ByVal pToModTime As String = "",
                                    Optional ByVal pUseIteration As Boolean = True,
                                    Optional ByVal pIterationMax As Integer = 500,
                                    Optional ByRef pItemNdx As Integer = 0,
                                    Optional ByVal pUseItemArray As Boolean = False,
                                    Optional ByVal pNewItemArray As Boolean = False,
                                    Optional ByRef pOutListID As String = "",
                                    Optional ByRef pOutEditSequence As String = "",
                                    Optional ByRef pOutInIteratorID As String = "",
                                    Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                    Optional ByVal pIterationChunkReturn As Boolean = True,
                                    Optional ByVal pGetLinked As Boolean = False,
                                    Optional ByRef pOutReason As String = "") As Boolean
        Dim DateTimeStr As String
        Dim Cnt As Integer = 0
        Common.WhereAt = "InvoiceQuerySub"
        On Error GoTo L3
        Dim bDoIterate As Boolean
        Dim InvoiceRet As IInvoiceRet
        Dim InvCol As Collection
        ' These locals shadow the module-level RequestMsgSet and ResponseMsgSet, so this query
        ' never touches those shared sets.
        Dim RequestMsgSet As IMsgSetRequest
        Dim ResponseMsgSet As IMsgSetResponse
        Dim InvoiceQueryRq As IInvoiceQuery
        Dim TheDate As Date
        Dim StatusCode As Integer
        Dim StatusMessage, StatusSeverity As String
        Dim InvoiceRetList As IInvoiceRetList
        Common.fnDebug("Invoice Query Sub entry " & pName, 5, False, True, False, False, False, False, 3000000)
        ' Outputs are reset on every call. RetB is cleared so that a stop flagged by an earlier
        ' call is not taken as one from this call.
        pOutEditSequence = ""
        pOutListID = ""
        Common.RetB = 0
        pOutReason = ""
        InvoiceRet = Nothing
        InvCol = New Collection
        ' The session is opened on demand, so callers need not open it first.
        If Not QBOpened Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If
        bDoIterate = False
        ' Iteration applies only to open-ended queries. A customer name or list ID query returns
        ' all its matches in one response and never reports an iterator ID or remaining count.
        If pUseIteration AndAlso pName = "" AndAlso pListID = "" Then
            bDoIterate = True
        End If
        ' The qbXML version of the request set comes from qbMaj and qbMin, and QBCountry selects
        ' the edition.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If Common.intLogVerbosity >= eLogVerbosity.Debug Then
            Common.fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
        End If
        RequestMsgSet.ClearRequests()
        RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        InvoiceQueryRq = RequestMsgSet.AppendInvoiceQueryRq()
        ' Filters are exclusive and tried in this order: entity list ID, name, modified-date
        ' range, transaction start date. The list ID goes into the entity filter, so it selects
        ' the invoices of that customer, not a single invoice.
        If Len(pListID) > 0 Then
            InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.ListIDList.Add(pListID)
        Else
            If Len(pName) > 0 Then
                ' MatchCriterion is reached through CObj late binding, so the member is resolved
                ' at run time and any failure there lands at L3. The name itself is added the same
                ' way in both branches.
                If Len(pMatchCriterion) > 0 Then
                    CObj(InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameList).MatchCriterion.SetValue(pMatchCriterion)
                    InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                Else
                    InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.EntityFilter.OREntityFilter.FullNameList.Add(pName)
                End If
            Else
                ' IsDate returns False for an empty string, so leaving both modified dates blank
                ' falls through to the transaction-date filter. Either end of the range may be
                ' left open.
                If IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                    Dim DateOnly As Boolean
                    If IsDate(pFromModDate) Then
                        ' CDate and IsDate parse with the current culture, so a string such as
                        ' "03/04" can be read as day/month or month/day on different machines.
                        TheDate = CDate(pFromModDate)
                        ' DateOnly is True only for a bare date with no separate time and no "T"
                        ' or space inside. For example, "yyyy-MM-dd" is sent as a date alone,
                        ' while "yyyy-MM-ddTHH:mm:ss" is sent with its time.
                        DateOnly = pFromModTime = "" AndAlso (Not pFromModDate.Contains("T") AndAlso Not pFromModDate.Contains(" "))
                        If pFromModTime <> "" Then
                            ' If the combined date and time does not parse, TheDate keeps the bare
                            ' date at midnight. DateOnly stays False because a time was supplied.
                            DateTimeStr = Trim(pFromModDate & " " & pFromModTime)
                            If IsDate(DateTimeStr) Then
                                TheDate = CDate(DateTimeStr)
                                DateOnly = False
                            End If
                        End If
                        ' The second argument tells QBFC whether to send only the date part.
                        InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(TheDate, DateOnly)
                    End If
                    If IsDate(pToModDate) Then
                        TheDate = CDate(pToModDate)
                        ' The To side follows the same date and time rules as the From side.
                        DateOnly = pToModTime = "" AndAlso (Not pToModDate.Contains("T") AndAlso Not pToModDate.Contains(" "))
                        If pToModTime <> "" Then
                            DateTimeStr = Trim(pToModDate & " " & pToModTime)
                            If IsDate(DateTimeStr) Then
                                TheDate = CDate(DateTimeStr)
                                DateOnly = False
                            End If
                        End If
                        InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(TheDate, DateOnly)
                    End If
                Else
                    ' Only a start date is set, so every invoice dated on or after it is returned
                    ' with no upper bound. This filter is used only when neither modified date
                    ' parses.
                    If IsDate(pFromTxnDate) Then
                        TheDate = CDate(pFromTxnDate)
                        InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(TheDate)
                    End If
                End If
            End If
        End If
        If bDoIterate Then
            ' Ern is reset so a qbErrNotInVer raised by the iterator calls below can be seen. The
            ' handler stores that code and resumes at the next statement, and a nonzero Ern then
            ' turns iteration off and skips MaxReturned.
            Common.Ern = 0
            ' An empty iterator ID starts a new iteration. Callers pass back the ID returned in
            ' pOutInIteratorID to fetch the next batch.
            If pOutInIteratorID = "" Then
                InvoiceQueryRq.iterator.SetValue(ENiterator.itStart)
            Else
                InvoiceQueryRq.iterator.SetValue(ENiterator.itContinue)
                InvoiceQueryRq.iteratorID.SetValue(pOutInIteratorID)
            End If
            If Common.Ern = 0 Then
                ' This sets the batch size per call, which defaults to 500 invoices.
                InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter.MaxReturned.SetValue(pIterationMax)
            Else
                bDoIterate = False
            End If
        End If
        ' The caller's default of -99, or any value not above zero, becomes 1 before the request.
        ' Only status 1 or an iterated response changes it afterwards, so a successful query
        ' without iteration leaves it at 1 or at the caller's positive value.
        If pOutInIteratorRemaining <= 0 Then
            pOutInIteratorRemaining = 1
        End If
        StatusMessage = ""
        StatusSeverity = ""
        ' Owner ID "0" asks QuickBooks to include the public custom fields on each invoice, which
        ' feed the custom-field lists.
        InvoiceQueryRq.OwnerIDList.Add("0")
        ' Line items are always requested because the line lists are filled from them.
        InvoiceQueryRq.IncludeLineItems.SetValue(True)
        ' Linked transactions are requested only when the caller asks for them, and the same flag
        ' is passed on to PopulateRALRIRENInvoiceData.
        InvoiceQueryRq.IncludeLinkedTxns.SetValue(pGetLinked)
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
        ' The stop flag is checked only after the round trip. When it is set, the response is
        ' discarded, RetB becomes 2, and the function returns False with an empty reason.
        If MelvotorITSync.bStop Then
            bStopIgnore = False
            Common.RetB = eRetB.Canceled
        Else
            ' Only one request is in the set, so its response is at index 0. Response is
            ' module-level and keeps this result after the function returns.
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity
            Msg = "InvoiceQuery Status: Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
            InvoiceRetList = Response.Detail
            ' QuickBooks status 1 means the query matched nothing. That counts as success, the
            ' remaining count of 0 ends any iteration loop in the caller, and the data lists are
            ' left untouched.
            If StatusCode = 1 Then
                InvoiceQuerySub = True
                pOutInIteratorRemaining = 0
            Else
                ' Status 0 and warning 530 go on to read the data, and so do negative codes. Any
                ' code above 1 other than 530 is treated as a failure.
                If StatusCode > 1 And Not StatusCode = 530 Then
                    pOutReason = StatusCode & " " & StatusMessage
                    GoTo L1
                End If
                If bDoIterate Then
                    ' The iterator ID and remaining count are returned only when iterating. The
                    ' caller repeats the call until the remaining count reaches 0.
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If
                ' A response without detail leaves the result False with an empty reason.
                If InvoiceRetList IsNot Nothing Then
                    If Not PopulateRALRIRENInvoiceData("Invoice", InvoiceRetList, pGetLinked, pSalesTransactionHeaderFromQBLO, pSalesTransactionHeaderCustomFieldFromQBLO, pSalesTransactionLineFromQBLO, pSalesTransactionLineCustomFieldFromQBLO, pSalesTransactionLinkedTransactionFromQBLO, pOutReason, "", "") Then
                        If pOutReason <> " " Then
                            Common.fnDebug("PopulateRALRIRENInvoiceData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        InvoiceQuerySub = False
                        ' RetB 2 marks a stop requested during population. Both this path and the
                        ' normal path end at L1.
                        If Common.RetB = eRetB.Canceled Then
                            GoTo L1
                        End If
                    Else
                        InvoiceQuerySub = True
                    End If
                End If
                Common.fnDebug("Invoice Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
            End If
        End If
L1:
        Common.fnDebug("Invoice Query Sub exit " & CStr(InvoiceQuerySub) & " " & pOutReason & " count=" & Cnt, 5, False, True, False, False, False, False, 3000000)
        Exit Function
L3:
        ' L3 is reached by runtime errors, and Msg and pOutReason are rebuilt from Err.Number and
        ' Err.Description.
        Common.Ern = Err.Number
        Common.Erd = Err.Description
        Msg = "Invoice Query Sub Err=" & Common.Ern & " " & Common.Erd
        ' Elements the current qbXML version does not support are skipped, and execution resumes
        ' at the statement after the one that failed with Ern left set. This is what lets
        ' iteration switch itself off above.
        If Common.Ern = qbErrNotInVer Then
            Resume Next
        End If
        ' The request and response XML are logged so that the exact query and reply can be
        ' inspected after a failure.
        If RequestMsgSet IsNot Nothing Then
            Common.fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Common.fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If ResponseMsgSet IsNot Nothing Then
            Common.fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Common.fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If
        ' The caller gets the short message, while the module-level Msg keeps the longer form with
        ' the prefix.
        pOutReason = Msg
        Msg = "Unable to complete Invoice Query " & Common.NL & Msg
        ' Resume L1 clears the error state and leaves through the common exit. The result is
        ' whatever was set before the failure, which is False unless an earlier step set it True.
        Resume L1
    End Function

End Module
End Namespace
