' Talks to QuickBooks Desktop through QBFC request and response objects for two sync jobs: listing
' deleted sales-side transactions and adding one customer. Each public function makes sure a
' QuickBooks session is open, builds a message set whose OnError is set to continue, appends one
' request, sends it with DoRequests and checks the response status code.
' DeletedTransactionQuerySub turns each deleted-transaction row into a DeletedRecordFromQB in the
' caller's list. CustomerAddSub fills the add request through PopulateQBCustomerFields and records
' the outcome as a CustomerInfoUpdateStatusFromQB. Both write shared module state such as WhereAt,
' Msg and Response, and the deleted query also uses the module-level RequestMsgSet and
' ResponseMsgSet.
Imports Microsoft.VisualBasic
Imports System
Imports Interop.QBFC16
Imports System.Collections.Generic
Imports ZaltaNex.RALRIREN
Imports System.Web
Imports System.Deployment.Application
Imports QB = Interop.QBFC16

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


#Region " QB Who and Where vars"

#End Region

#Region " Intuit Syncing "

#Region " DELETED TRANSACTIONS "
    ''' <summary>
    ''' Asks QuickBooks for deleted transactions of a fixed set of types, optionally bounded by
    ''' deletion date, and appends one DeletedRecordFromQB per returned row to
    ''' pDeletedRecordsFromQBLO. The caller must pass that list, because with Nothing the first Add
    ''' raises and control goes to ErrHand. Returns True when QuickBooks reports status 1 or when
    ''' pOutNdx ends above zero. Errors are reported through pOutReason.
    ''' </summary>
    Public Function DeletedTransactionQuerySub(Optional pTypeAR() As ENTxnDelType = Nothing,
                                               Optional ByRef pOutFNAR() As String = Nothing,
                                               Optional ByRef pOutTypeAR() As ENTxnDelType = Nothing,
                                               Optional ByRef pOutTypeStrAR() As String = Nothing,
                                               Optional ByRef pOutIDAR() As String = Nothing,
                                               Optional ByRef pOutTimeCreatedAR() As Date = Nothing,
                                               Optional ByRef pOutTimeDeletedAR() As Date = Nothing,
                                               Optional ByRef pOutNdx As Integer = Nothing,
                                               Optional ByRef pOutReason As String = "",
                                               Optional pFromModDate As String = "",
                                               Optional pFromModTime As String = "",
                                               Optional pToModDate As String = "",
                                               Optional pToModTime As String = "",
                                               Optional ByRef pDeletedRecordsFromQBLO As List(Of DeletedRecordFromQB) = Nothing) As Boolean
        ' -------------------------------------------------------
        Dim i As Integer
        Dim j As Integer
        Dim myDTStr As String = ""
        ' Counts only the rows added during this call and is used for the exit log, whereas
        ' pOutNdx continues from whatever value the caller passed in.
        Dim iCount As Integer = 0

        ' Any runtime error from here on jumps to ErrHand, which either resumes at the next
        ' statement or leaves through ErrHandx.
        On Error GoTo ErrHand
        WhereAt = "DeletedTransactionQuerySub"

        fnDebug("Deleted Transaction Query Sub entry ", 5, False, True, False, False, False, False, 3000000)
        pOutReason = ""
        Dim MyITxnDeletedRet As QB.ITxnDeletedRet = Nothing
        Dim myITxnDeletedRetList As QB.ITxnDeletedRetList
        Dim myCollection As New Collection
        ' Reuses an already open session and otherwise opens the configured company file first.
        If Not QBOpened Then
            QBOpen(MelvotorITSync.QBDCompanyFile, "", True, False, True, True, False, "")
        End If
        ' Uses the module-level RequestMsgSet, so ErrHand can dump it as XML if a later step
        ' fails, and clears it so no requests left from an earlier call are sent again.
        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
        If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
        RequestMsgSet.ClearRequests()
        ' roeContinue tells QuickBooks to keep processing the remaining requests in the set when
        ' one of them fails, so the status has to be checked on each response.
        RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

        Dim myTDQ As QB.ITxnDeletedQuery
        myTDQ = RequestMsgSet.AppendTxnDeletedQueryRq

        With myTDQ
            ' Seven transaction types are reported: invoices, sales orders, sales receipts,
            ' estimates, credit memos, assembly builds and received payments.
            .TxnDelTypeList.Add(ENTxnDelType.tdtInvoice)
            .TxnDelTypeList.Add(ENTxnDelType.tdtSalesOrder)
            .TxnDelTypeList.Add(ENTxnDelType.tdtSalesReceipt)
            .TxnDelTypeList.Add(ENTxnDelType.tdtEstimate)
            .TxnDelTypeList.Add(ENTxnDelType.tdtCreditMemo)
            .TxnDelTypeList.Add(ENTxnDelType.tdtBuildAssembly)
            .TxnDelTypeList.Add(ENTxnDelType.tdtReceivePayment)
        End With
        Dim FromModDate As Date
        Dim ToModDate As Date
        Dim SetAsNothing As Boolean

        ' A deletion-date filter is added only when at least one bound parses as a date; if both
        ' are blank or unparseable, the query has no date range.
        If IsDate(pFromModDate) Or IsDate(pToModDate) Then
            If IsDate(pFromModDate) Then

                FromModDate = pFromModDate

                SetAsNothing = False
                ' The flag is True only when no separate time is given and the date string
                ' contains neither "T" nor a space, which means it carries no time of day. If
                ' pFromModTime is given, for example "08:30", and the joined string parses, that
                ' value replaces the bare date and the flag is set back to False.
                If pFromModTime = "" And InStr(pFromModDate, "T") = 0 And InStr(pFromModDate, " ") = 0 Then SetAsNothing = True
                If pFromModTime <> "" Then
                    myDTStr = Trim(pFromModDate & " " & pFromModTime)
                    If IsDate(myDTStr) Then
                        FromModDate = myDTStr
                        SetAsNothing = False
                    End If
                End If
                myTDQ.DeletedDateRangeFilter.FromDeletedDate.SetValue(FromModDate, SetAsNothing)
            End If
            If IsDate(pToModDate) Then
                ToModDate = pToModDate
                SetAsNothing = False
                ' Applies the same date and time rules to the upper bound that were used for the
                ' lower bound.
                If pToModTime = "" And InStr(pToModDate, "T") = 0 And InStr(pToModDate, " ") = 0 Then
                    SetAsNothing = True
                End If
                If pToModTime <> "" Then
                    myDTStr = Trim(pToModDate & " " & pToModTime)
                    If IsDate(myDTStr) Then
                        ToModDate = myDTStr
                        SetAsNothing = False
                    End If
                End If
                myTDQ.DeletedDateRangeFilter.ToDeletedDate.SetValue(ToModDate, SetAsNothing)
            End If
        End If

        Dim StatusCode As Integer
        Dim StatusMessage As String = ""
        Dim StatusSeverity As String = ""

        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
        ' Only one request was appended, so a single response is expected, but the loop walks
        ' whatever the response list holds.
        For j = 0 To ResponseMsgSet.ResponseList.Count - 1
            Response = ResponseMsgSet.ResponseList.GetAt(j)

            ' A stop requested by the sync form marks the run as Canceled and leaves at once,
            ' returning the current function value, which is False unless it was set earlier.
            If MelvotorITSync.bStop = True Then
                bStopIgnore = False
                RetB = eRetB.Canceled
                GoTo ErrHandx
            End If
            Response = ResponseMsgSet.ResponseList.GetAt(0)

            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity

            Msg = "Deleted Transaction Query Status: Code = " & CStr(StatusCode) & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
            ' Status 1 returns True at once without reading any detail. Codes above 1, other than
            ' 530, raise an error. Codes 0 and 530 fall through, but only code 0 goes on to read
            ' rows below.
            If StatusCode = 1 Then
                DeletedTransactionQuerySub = True
                GoTo ErrHandx
            ElseIf StatusCode > 1 And StatusCode <> 530 Then
                ' The handler puts the failing status code and message in pOutReason.
                Err.Raise(StatusCode, "DeletedTransactionQuerySub", StatusMessage)
            End If

            ' Get response detail
            If Response.StatusCode = 0 Then
                myITxnDeletedRetList = Response.Detail
                i = myITxnDeletedRetList.Count
                For i = 0 To myITxnDeletedRetList.Count - 1
                    MyITxnDeletedRet = myITxnDeletedRetList.GetAt(i)
                    ' A new record is made for each row and stamped with the company id taken from
                    ' the sync configuration.
                    Dim d_RecordFromQB As New RALRIREN.DeletedRecordFromQB
                    d_RecordFromQB.CompanyID = MelvotorITSync.MyCompanyId
                    d_RecordFromQB.DeletedDT = MyITxnDeletedRet.TimeDeleted.GetValue
                    ' The ID has each "&quot;" replaced with a double quote, then is HTML-decoded
                    ' twice, so a doubly escaped value collapses fully; for example "a&amp;amp;b"
                    ' becomes "a&amp;b" and then "a&b".
                    d_RecordFromQB.QBID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(MyITxnDeletedRet.TxnID.GetValue.ToString().Replace("&quot;", Chr(34))))
                    ' The deleted type is stored as its string form, with "&quot;" turned into a
                    ' double quote and then HTML-decoded once.
                    d_RecordFromQB.WhatIsBeingDeleted = HttpUtility.HtmlDecode(MyITxnDeletedRet.TxnDelType.GetAsString().Replace("&quot;", Chr(34)))
                    ' pOutNdx is never reset at entry, so it counts on from the caller's value.
                    ' For example, 3 rows with pOutNdx 0 on entry leave it at 3.
                    pOutNdx = pOutNdx + 1
                    iCount = iCount + 1
                    pDeletedRecordsFromQBLO.Add(d_RecordFromQB)
                Next
            End If
        Next
        ' Gives True only when pOutNdx is positive. An empty result with pOutNdx 0 on entry
        ' therefore returns False, the same as a failure, and pOutReason stays empty.
        DeletedTransactionQuerySub = pOutNdx > 0
' This is the common exit for success, cancel and handled errors, and it logs the result, the
' reason and the row count.
ErrHandx:
        fnDebug("Deleted Transaction Query Sub Exit=" & DeletedTransactionQuerySub & " " & pOutReason & " count=" & iCount, 5, False, True, False, False, False, False, 3000000)
        Return DeletedTransactionQuerySub
        ' ----------------------------------
        ' ----------------------------------
        ' ----------------------------------
ErrHand:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Deleted Transaction Query Sub Err=" & Ern & " " & Erd
        ' In testing mode a failing line breaks into the debugger and Resume retries the same
        ' line. qbErrNotInVer is the exception and is skipped instead.
        If MyTesting = True Then
            If Ern = qbErrNotInVer Then Resume Next
            Stop : Resume
        End If
        ' For qbErrNotInVer, execution continues at the statement after the one that failed, so
        ' that step is skipped and the query still runs.
        If Ern = qbErrNotInVer Then Resume Next
        ' Logs the request and response XML so the exact message sent and received can be
        ' inspected later.
        If RequestMsgSet IsNot Nothing Then
            fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If
        If ResponseMsgSet IsNot Nothing Then
            fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If
        ' pOutReason receives the error number and description before the wording for the dialog
        ' is prefixed to Msg.
        pOutReason = Msg
        Msg = "Unable to complete Deleted Transaction Query " & NL & Msg
        DoErrorsNoReturnStd(Msg, ErrorC, "Hit YES to continue, NO to terminate, Cancel to STOP process", 3, 7, False, False, True, 1, True, Nothing)

        ' Returns through ErrHandx with whatever value the function already holds, which is
        ' normally False at this point.
        Resume ErrHandx
    End Function
    'Creates a Customer.  Called once for each Customer that needs to be added to QuickBooks.
    Public Function CustomerAddSub(Optional ByRef pMyRALRIRENCustomer As RALRIREN.CustomerChangesFromSP = Nothing,
                                   Optional ByRef myCCFCFSPStatusLO As List(Of RALRIREN.UpdateStatusFromQB) = Nothing,
                                   Optional ByRef myCCCCFSPStatusLO As List(Of RALRIREN.UpdateStatusFromQB) = Nothing,
                                   Optional ByRef myCNCFSPStatusLO As List(Of RALRIREN.UpdateStatusFromQB) = Nothing,
                                   Optional ByRef mySTACFSPStatusLO As List(Of RALRIREN.UpdateStatusFromQB) = Nothing,
                                   Optional ByRef myCICFSPStatusLO As List(Of RALRIREN.CustomerInfoUpdateStatusFromQB) = Nothing,
                                   Optional StatusMessage As String = "",
                                   Optional ByRef StatusSeverity As String = "",
                                   Optional pClear As Boolean = True,
                                   Optional pIsManuallyClosed As String = "",
                                   Optional StatusCode As Integer = Nothing,
                                   Optional ByRef pOutReason As String = "") As Boolean
        ' -------------------------------------------------------
        Dim myReturn As Boolean = True
        ' The request objects here are local, so a new message set is created on every call and
        ' the If below always takes its creating branch.
        Dim RequestMsgSet As QB.IMsgSetRequest = Nothing
        Dim ResponseMsgSet As QB.IMsgSetResponse = Nothing
        Dim CustomerAddRq As QB.ICustomerAdd = Nothing
        Dim ResponseList As QB.IResponseList = Nothing
        Dim MyID As String = ""
        Dim MyISTACFSP As RALRIREN.CustomerInfoUpdateStatusFromQB = Nothing

        WhereAt = "CustomerAddSub"
        Try
            ' The status record is created first inside Try so that Catch and Finally always have
            ' a record to mark. This holds even when pMyRALRIRENCustomer is Nothing and the next
            ' line throws.
            MyISTACFSP = New RALRIREN.CustomerInfoUpdateStatusFromQB
            MyISTACFSP.IDofRecordBeingUpdated = pMyRALRIRENCustomer.CCFSP_ID
            ' QBID is preset to the incoming ListID and is replaced by the new ListID only when
            ' the add succeeds.
            MyISTACFSP.QBID = pMyRALRIRENCustomer.CustomerListID

            fnDebug("Customer Add Sub Entered ", 5, False, True, False, False, False, False, 3000000)
            ' Set up the message set request object
            Dim x As String = ""
            Dim y As String = ""
            QBOpen(x, y, True, False, False, True, False, "")
            If RequestMsgSet Is Nothing Then RequestMsgSet = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)
            If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin, 5, False, True, False, False, False, False, 3000000)
            RequestMsgSet.ClearRequests()
            RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
            CustomerAddRq = RequestMsgSet.AppendCustomerAddRq
            ' When field copying fails, an exception carrying the CCFSP_ID is thrown, so that
            ' failure follows the same Catch path as a QuickBooks error.
            myReturn = PopulateQBCustomerFields(CustomerAddRq, pMyRALRIRENCustomer)
            WhereAt = "CustomerAddSub"
            If myReturn = False Then
                pOutReason = "Unable to copy customer fields. Melvotor-IT CCFSP_ID: " & pMyRALRIRENCustomer.CCFSP_ID.ToString()
                Throw New Exception("Error when saving Customer: " & pOutReason)
            End If
            ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)
            ' Check the response
            ResponseList = ResponseMsgSet.ResponseList
            Response = ResponseList.GetAt(0)
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity
            ' Codes 0 and 530 both count as success. Any other code throws, with the code, message
            ' and severity placed in pOutReason.
            If StatusCode <> 0 And StatusCode <> 530 Then
                Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage &
                    ", Status Severity = " & Response.StatusSeverity
                pOutReason = Msg
                myReturn = False
                Throw New Exception("Error when saving Customer: " & pOutReason & " Melvotor-IT CCFSP_ID: " & pMyRALRIRENCustomer.CCFSP_ID.ToString())
            End If
            ' Reads the created customer from the response detail, and its ListID becomes the
            ' QuickBooks id sent back to the caller.
            Dim wSLRet As ICustomerRet = Response.Detail
            MyISTACFSP.QBID = QBGetStringVal(wSLRet.ListID, 0)
            MyISTACFSP.StatusFromQB = "Success"
        Catch ex As Exception
            ' In Catch the record is marked "Error" and given the exception text, and the method
            ' will return False.
            myReturn = False
            Ern = Err.Number
            Erd = Err.Description
            Msg = "Customer Add sub Err=" & Ern & " " & Erd
            MyISTACFSP.StatusFromQB = "Error"
            MyISTACFSP.MessageFromQB = ex.Message
            ' When there is no InnerException, the first append throws and the failure is
            ' swallowed, so only ex.Message remains. With one level of inner exception, that level
            ' is appended and only the second append fails.
            Try
                MyISTACFSP.MessageFromQB &= ". InnerException: " & ex.InnerException.ToString()
                MyISTACFSP.MessageFromQB &= ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString()
            Catch exx As Exception
            End Try
        Finally
            ' Both timestamps use the local clock and are set on success as well as on failure.
            MyISTACFSP.QBCreatedDT = Now()
            MyISTACFSP.QBModifiedDT = Now()
            ' Runs in Finally, so exactly one status record is added per call, including when
            ' field population fails; in that case it is marked as an error.
            myCICFSPStatusLO.Add(MyISTACFSP)
        End Try

        ' Returns True only when no exception was raised in Try.
        fnDebug("Customer Add Sub Exit " & myReturn & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)
        Return myReturn
    End Function
    'Copies customer data to a qb customer object that will be sent to Intuit QBD API.
    Private Function PopulateQBCustomerFields(ByRef pQBCustomer As QB.ICustomerAdd, pRALRIRENCustomer As CustomerChangesFromSP) As Boolean
        ' Copies fields from the source record into the add request. Most fields are written only
        ' when their source value is not Nothing and are left unset otherwise. Any exception is
        ' logged and turned into a False return, which CustomerAddSub treats as a failed add.
        WhereAt = "PopulateQBCustomerFields"
        Try
            If pRALRIRENCustomer.CompanyName IsNot Nothing Then
                QBSetVal(pQBCustomer.CompanyName, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.CompanyName), False, False, False, True)
            End If
            ' Name is passed to GetRALRIRENValue and written in both branches, so it is set even
            ' when the source value is Nothing.
            If pRALRIRENCustomer.Name IsNot Nothing Then
                QBSetVal(pQBCustomer.Name, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Name), False, False, False, True)
            Else
                QBSetVal(pQBCustomer.Name, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Name), False, False, False, True)
            End If
            ' The three name parts are written together when at least one of them is present, so
            ' any parts that are Nothing are passed along with the others.
            If pRALRIRENCustomer.FirstName Is Nothing And pRALRIRENCustomer.MiddleName Is Nothing And pRALRIRENCustomer.LastName Is Nothing Then
                'req'd for Add't'l Info
            Else
                QBSetVal(pQBCustomer.FirstName, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.FirstName), False, False, False, True)
                QBSetVal(pQBCustomer.MiddleName, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.MiddleName), False, False, False, True)
                QBSetVal(pQBCustomer.LastName, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.LastName), False, False, False, True)
            End If
            Dim mySAA() As String = Nothing
            Dim mySAStrAA() As String = Nothing
            ' PrepCustomerAddressArrays fills the two arrays from the source record, and
            ' DoSalesAddr then writes them into the request.
            PrepCustomerAddressArrays(pRALRIRENCustomer, mySAA, mySAStrAA)
            DoSalesAddr(pQBCustomer, mySAA, mySAStrAA)
            ' WhereAt is set again so that error context after the address step names this
            ' function.
            WhereAt = "PopulateQBCustomerFields"
            If pRALRIRENCustomer.TermsListID IsNot Nothing Then
                QBSetVal(pQBCustomer.TermsRef.ListID, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.TermsListID), False, False, False, True)
            End If
            If pRALRIRENCustomer.SalesRepListID IsNot Nothing Then
                QBSetVal(pQBCustomer.SalesRepRef.ListID, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.SalesRepListID), False, False, False, True)
            End If
            If pRALRIRENCustomer.Phone IsNot Nothing Then
                QBSetVal(pQBCustomer.Phone, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Phone), False, False, False, True)
            End If
            If pRALRIRENCustomer.AlternatePhone IsNot Nothing Then
                QBSetVal(pQBCustomer.AltPhone, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.AlternatePhone), False, False, False, True)
            End If
            If pRALRIRENCustomer.CustomerTypeListID IsNot Nothing Then
                QBSetVal(pQBCustomer.CustomerTypeRef.ListID, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.CustomerTypeListID), False, False, False, True)
            End If
            If pRALRIRENCustomer.JobTypeListID IsNot Nothing Then
                QBSetVal(pQBCustomer.JobTypeRef.ListID, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.JobTypeListID), False, False, False, True)
            End If
            If pRALRIRENCustomer.Notes IsNot Nothing Then
                QBSetVal(pQBCustomer.Notes, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Notes), False, False, False, True)
            End If
            If pRALRIRENCustomer.Fax IsNot Nothing Then
                QBSetVal(pQBCustomer.Fax, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Fax), False, False, False, True)
            End If
            If pRALRIRENCustomer.Email IsNot Nothing Then
                QBSetVal(pQBCustomer.Email, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Email), False, False, False, True)
            End If
            ' CreditLimit is nullable, so HasValue is checked instead of comparing with Nothing.
            If pRALRIRENCustomer.CreditLimit.HasValue Then
                QBSetVal(pQBCustomer.CreditLimit, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.CreditLimit), False, False, False, True)
            End If
            ' IsActive is always written, with no presence check.
            QBSetVal(pQBCustomer.IsActive, pRALRIRENCustomer.IsActive, False, False, False, True)
            If pRALRIRENCustomer.Contact IsNot Nothing Then
                QBSetVal(pQBCustomer.Contact, MelvotorITSync.GetRALRIRENValue(pRALRIRENCustomer.Contact), False, False, False, True)
            End If
        Catch ex As Exception
            ' The log line handles a missing inner exception or inner message by printing an empty
            ' string.
            fnDebug("*******  ERROR in PopulateQBCustomerFields: Exception Message: " & ex.Message & ".  InnerMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.Message Is Nothing, "", ex.InnerException.Message), 5, False, True, False, False, False, False, 3000000)
            Return False
        End Try
        Return True
    End Function
#End Region

#End Region

End Module

End Namespace
