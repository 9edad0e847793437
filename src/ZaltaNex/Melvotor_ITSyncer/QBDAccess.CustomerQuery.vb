' Runs one QuickBooks Desktop customer query through QBFC and hands the returned customers to
' PopulateRALRIRENCustomerData, which fills the caller's customer, note, contact, custom field and
' ship-to lists. The query selects customers by ListID, by full name or name filter, or by a
' modified-date range, and otherwise by active status alone. When iteration is on and neither a
' name nor a ListID is given, the results come in pages: the caller passes pOutInIteratorID back
' in and calls again until pOutInIteratorRemaining reaches 0. Module state such as RetB, Ern, Msg
' and CustomerRetCollection is reset or written on every call, and the session is opened first if
' it is not open.
Imports Interop.QBFC16
Imports System.Deployment.Application
Imports System.Security.Cryptography
Imports System.Web

Namespace ZaltaNex.Melvotor_ITSyncer

    Partial Module QBDAccess


        'Global Variables

        'Object Variables

        'Query Variables

        '################################################################################################
        '################################################################################################
        '################################################################################################


        '######################################################################################################################################
        'Customer Query --------------------------------------------------------------------------------------------------------------------
        Public Function CustomerQuerySub(Optional ByRef pCustomerFromQBLO As List(Of RALRIREN.CustomerFromQB) = Nothing,
                                         Optional ByRef pCustomerNoteFromQBLO As List(Of RALRIREN.CustomerNoteFromQB) = Nothing,
                                         Optional ByRef pCustomerContactFromQBLO As List(Of RALRIREN.CustomerContactFromQB) = Nothing,
                                         Optional ByRef pCustomerCustomFieldFromQBLO As List(Of RALRIREN.CustomerCustomFieldFromQB) = Nothing,
                                         Optional ByRef pShipToAddressFromQBLO As List(Of RALRIREN.ShipToAddressFromQB) = Nothing,
                                         Optional pName As String = "",
                                         Optional pActive As ENActiveStatus = ENActiveStatus.asAll,
                                         Optional ByRef pCol As Collection = Nothing,
                                         Optional ByRef pAR() As String = Nothing,
                                         Optional ByRef pAcctNoAR() As String = Nothing,
                                         Optional ByRef pListIDar() As String = Nothing,
                                         Optional pMatchCriterion As String = "",
                                         Optional pListID As String = "",
                                         Optional ByVal pFromModDate As String = "",
                                         Optional ByVal pFromModTime As String = "",
                                         Optional ByVal pToModDate As String = "",
                                         Optional ByVal pToModTime As String = "",
                                         Optional ByVal pUseIteration As Boolean = True,
                                         Optional ByVal pIterationMax As Integer = 500,
                                         Optional ByRef pCustNdx As Integer = 0,
                                         Optional ByVal pUseCustArray As Boolean = False,
                                         Optional ByVal pNewCustArray As Boolean = False,
                                         Optional ByRef pOutRet As Interop.QBFC16.ICustomerRet = Nothing,
                                         Optional ByRef pOutListID As String = "",
                                         Optional ByRef pOutEditSequence As String = "",
                                         Optional ByRef pOutInIteratorID As String = "",
                                         Optional ByRef pOutInIteratorRemaining As Integer = -99,
                                         Optional ByVal pIterationChunkReturn As Boolean = True,
                                         Optional ByRef pOutReason As String = "") As Boolean

            ' Starts False, so every path that never sets it, including a query error or a stop,
            ' returns False.
            Dim ReturnedComponent As Boolean
            Dim MyCount As Integer = 0

            WhereAt = "CustomerQuerySub"

            ' Errors go to ErrHandler. qbErrNotInVer resumes at the following statement, and any
            ' other error ends the call with pOutReason set.
            On Error GoTo ErrHandler

            Dim bMoreCusts As Boolean
            Dim CustomerRet As ICustomerRet
            Dim RequestMsgSet As IMsgSetRequest
            Dim ResponseMsgSet As IMsgSetResponse
            Dim myDate As DateTime
            Dim StatusCode As Integer
            Dim StatusMessage, StatusSeverity As String
            Dim CustomerRetList As ICustomerRetList

            fnDebug("Customer Query Sub entry " + pName)

            pOutEditSequence = ""
            pOutListID = ""
            ' RetB is reset here so the check after PopulateRALRIRENCustomerData only sees a
            ' cancel raised during this call.
            RetB = 0
            pOutReason = ""
            CustomerRet = Nothing
            CustomerRetCollection = New Collection

            ' The query below needs an open session, so one is opened on the configured company
            ' file when needed.
            If Not QBOpened Then
                QBOpen(MelvotorITSync.QBDCompanyFile)
            End If

            ' The caller's collection is replaced with an empty one, so anything it held before
            ' the call is dropped.
            pCol = New Collection

            Dim CustomerQueryTo As Integer = 0

            ' Unless the caller keeps its arrays, they are cut back to a single element at index 0
            ' and the index is reset to 0.
            If pUseCustArray = False Then
                ReDim pAR(CustomerQueryTo)
                pCustNdx = 0
                ReDim pAcctNoAR(CustomerQueryTo)
                ReDim pListIDar(CustomerQueryTo)
            Else
                CustomerQueryTo = CustomerQueryTo
            End If

            bMoreCusts = False

            ' Paging is used only for broad queries; a lookup by name or ListID is sent as a
            ' single request.
            If pUseIteration AndAlso pName = "" AndAlso pListID = "" Then
                bMoreCusts = True
            End If

            '################################################################################################
            '*********** THIS BLOCK OF CODE ADDS THE CUSTOMER QUERY ELEMENTS TO THE REQUEST MESSAGE SET *****
            '################################################################################################
            'Create the request message set object
            RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)

            If intLogVerbosity >= eLogVerbosity.Debug Then
                Dim S As String = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
                fnDebug(S)
            End If

            ' Clearing the set leaves this query as its only request, which is why the response is
            ' later read at index 0.
            RequestMsgSet.ClearRequests()

            ' With roeContinue, a failed request still produces a response whose status is
            ' examined below.
            RequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            CustomerQuery = RequestMsgSet.AppendCustomerQueryRq()

            '################################################################################################
            If Len(pListID) = 0 AndAlso (Len(pName) = 0 OrElse Len(pMatchCriterion) > 0) Then
                CustomerQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(pActive)
            End If
            If Len(pListID) > 0 Then
                CustomerQuery.ORCustomerListQuery.ListIDList.Add(pListID)
            ElseIf Len(pName) > 0 Then
                If Len(pMatchCriterion) > 0 Then
                    ' pMatchCriterion is converted with CInt, so it must hold the numeric value of
                    ' the match criterion enum.
                    CustomerQuery.ORCustomerListQuery.CustomerListFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(CInt(pMatchCriterion))
                    CustomerQuery.ORCustomerListQuery.CustomerListFilter.ORNameFilter.NameFilter.Name.SetValue(pName)

                Else
                    CustomerQuery.ORCustomerListQuery.FullNameList.Add(pName)
                End If
            ElseIf IsDate(pFromModDate) OrElse IsDate(pToModDate) Then
                If IsDate(pFromModDate) Then
                    myDate = pFromModDate
                    ' The value is sent as date only when no time is given and the date string
                    ' holds neither "T" nor a space. If a time is given but the combined string is
                    ' not a valid date, myDate keeps the bare date while the flag stays False.
                    Dim fromDateOnly As Boolean = ((pFromModTime = "") AndAlso Not pFromModDate.Contains("T") AndAlso Not pFromModDate.Contains(" "))
                    If pFromModTime <> "" Then
                        Dim dateTime = Trim(pFromModDate & " " & pFromModTime)
                        If IsDate(dateTime) Then
                            myDate = dateTime
                            fromDateOnly = False
                        End If
                    End If
                    CustomerQuery.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(myDate, fromDateOnly)

                End If

                If IsDate(pToModDate) Then
                    ' Built the same way as the from-date above.
                    myDate = pToModDate
                    Dim toDateOnly As Boolean = ((pToModTime = "") AndAlso Not pToModDate.Contains("T") AndAlso Not pToModDate.Contains(" "))
                    If pToModTime <> "" Then
                        Dim dateTime = Trim(pToModDate & " " & pToModTime)
                        If IsDate(dateTime) Then
                            myDate = dateTime
                            toDateOnly = False
                        End If
                    End If
                    CustomerQuery.ORCustomerListQuery.CustomerListFilter.ToModifiedDate.SetValue(myDate, toDateOnly)
                End If
            Else
                QBSetVal(CustomerQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus, pActive, False)
            End If


            ' Ern is cleared first because a qbErrNotInVer raised while setting the iterator
            ' resumes at the next line with Ern left non-zero, and the check below then turns
            ' paging off and MaxReturned is never set.
            If bMoreCusts Then
                Ern = 0
                ' An empty iterator ID starts a new page sequence; any other value continues the
                ' one QuickBooks returned on the previous call.
                If pOutInIteratorID = "" Then
                    CustomerQuery.iterator.SetValue(ENiterator.itStart)
                Else
                    CustomerQuery.iterator.SetValue(ENiterator.itContinue)
                    CustomerQuery.iteratorID.SetValue(pOutInIteratorID)
                End If
                If Ern = 0 Then
                    CustomerQuery.ORCustomerListQuery.CustomerListFilter.MaxReturned.SetValue(pIterationMax)
                Else
                    bMoreCusts = False
                End If
            End If

            ' A value of zero or less, such as the default -99, becomes 1. Only a paged response
            ' or status 1 overwrites it later, so a successful call without paging leaves it at 1.
            If pOutInIteratorRemaining <= 0 Then
                pOutInIteratorRemaining = 1
            End If

            Dim StrStatCode As String = ""
            Dim StrStatComp As String = ""

            ' Owner ID "0" asks QuickBooks to include public custom field values with each
            ' customer, which feed the custom field list.
            If Not DoingQBOE Then CustomerQuery.OwnerIDList.Add("0") ' ONLY VALID FOR DesktopE I THINK NOT SERVICE VERSION OF QBDESKTOP

            ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

            ' On stop, the response is discarded and the call returns False with RetB = eRetB.Canceled.
            If MelvotorITSync.bStop Then
                bStopIgnore = False
                RetB = eRetB.Canceled
                GoTo endsub
            End If


            ' Only one request was appended, so the first response is the customer query's.
            Response = ResponseMsgSet.ResponseList.GetAt(0)
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity


            Msg = "Customer Query Status: Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbNewLine

            ' Detail can be Nothing when no customers came back; this is checked before the list
            ' is used.
            CustomerRetList = Response.Detail

            ' Status 1 ends the call with True, no rows and nothing remaining to page.
            If StatusCode = 1 Then
                ReturnedComponent = True
                pOutInIteratorRemaining = 0
            ElseIf StatusCode > 1 And StatusCode <> 530 Then

                pOutReason = StatusCode & " " & StatusMessage

                GoTo ErrHandler

            Else ' have customers returned
                ' The iterator ID and remaining count are copied out only when paging, for use on
                ' the caller's next call.
                If bMoreCusts Then
                    pOutInIteratorID = Response.iteratorID
                    pOutInIteratorRemaining = Response.iteratorRemainingCount
                End If

                If CustomerRetList IsNot Nothing Then
                    ' The five lists are passed by reference to be filled; on failure pOutReason
                    ' holds the reason from PopulateRALRIRENCustomerData.
                    If Not PopulateRALRIRENCustomerData(CustomerRetList, pCustomerFromQBLO, pCustomerCustomFieldFromQBLO, pCustomerContactFromQBLO, pCustomerNoteFromQBLO, pShipToAddressFromQBLO, pOutReason) Then
                        If pOutReason <> " " Then fnDebug("Creating pCustomerFromQBList (PopulateRALRIRENCustomerData) failed " & pOutReason)
                        ReturnedComponent = False
                        ' A cancel seen during population leaves the block early with False.
                        If RetB = eRetB.Canceled Then
                            GoTo endsub
                        End If
                    Else
                        ReturnedComponent = True

                    End If

                Else

                End If

                fnDebug("Customer Query Sub end sub")
            End If

endsub:
            fnDebug("Customer Query Sub exit " & ReturnedComponent & " " & pOutReason & " count=" & MyCount)

            Return ReturnedComponent


ErrHandler:
            ' Err is captured here because a jump from the status check arrives with Err.Number 0,
            ' and that case is handled differently below.
            Ern = Err.Number
            Erd = Err.Description
            Msg = "Customer Query Sub Err=" & Ern & " " & Erd

            ' An unsupported element is skipped so the rest of the request can still be built.
            If Ern = qbErrNotInVer Then
                Resume Next
            End If


            ' The request and response XML are logged to show what was sent and what QuickBooks
            ' replied.
            If Not RequestMsgSet Is Nothing Then
                fnDebug(RequestMsgSet.ToXMLString)
            Else
                fnDebug("RequestMsgSet is nothing ")
            End If


            If Not ResponseMsgSet Is Nothing Then
                fnDebug(ResponseMsgSet.ToXMLString)
            Else
                fnDebug("ResponseMsgSet is nothing")
            End If

            ' Only a real runtime error overwrites pOutReason; a status failure keeps its code and
            ' message.
            If Ern <> 0 Then pOutReason = Msg

            Msg = "Unable to complete Customer Query " & NL & Msg

            ' Resume is valid only while an error is active, so the status path with Ern 0 leaves
            ' through GoTo instead.
            If Ern = 0 Then GoTo endsub
            Resume endsub


        End Function

    End Module
End Namespace
