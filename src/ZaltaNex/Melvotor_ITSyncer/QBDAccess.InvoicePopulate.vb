' Converts a batch of invoice results from the QBFC interop into flat records for the syncer and
' appends them to lists the caller supplies. Those records are one header per invoice, one row per
' header custom field, line rows, line custom-field rows and, when asked, linked-transaction rows.
' Invoices are handled one at a time. The header is filled in staged Try blocks, and each stage
' adds its own context to pOutReason and rethrows on error. After the header come its custom
' fields and linked transactions, then each top-level line. A group line becomes a header row, one
' row per child item, and a footer row built from values captured at the header. Between invoices
' the UI message queue is pumped so a stop request can end the run early. The Boolean result is
' returned together with pOutReason, pOutListID and pOutEditSequence.
Imports System.Data.SqlClient
Imports System.Security.AccessControl
Imports Interop.QBFC16
Imports System.Web
Imports System.Runtime.CompilerServices

Imports ZaltaNex.Melvotor_ITSyncer.QBDCommon
Imports ZaltaNex.Melvotor_ITSyncer.Common
Imports ZaltaNex.Melvotor_ITSyncer.QBDFieldDefStuff
Imports System.Xml.Serialization

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

    ''' <summary>
    ''' Fills the five ByRef lists from pInvoiceRetList and returns a Boolean boxed as Object. It
    ''' returns False on cancellation or on any exception, and otherwise the result of the post-loop
    ''' test on pOutReason. The lists are only ever appended to, so the caller must create them
    ''' first and clear them if needed. pTranType is copied into every header, and only the exact
    ''' value "Invoice" turns on the invoice-only header fields. On success pOutReason comes back
    ''' empty, and pOutListID and pOutEditSequence hold the TxnID and EditSequence of the last
    ''' invoice processed.
    ''' </summary>
    Private Function PopulateRALRIRENInvoiceData(ByVal pTranType As String, ByVal pInvoiceRetList As IInvoiceRetList, ByVal pGetLinked As Boolean, ByRef pSalesTransactionHeaderFromQBLO As List(Of RALRIREN.SalesTransactionHeaderFromQB),
                                     ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB),
                                     ByRef pSalesTransactionLineFromQBLO As List(Of RALRIREN.SalesTransactionLineFromQB),
                                     ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB),
                                     ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB),
                                     Optional ByRef pOutReason As String = "",
                                     Optional ByRef pOutListID As String = "",
                                     Optional ByRef pOutEditSequence As String = ""
                                     ) As Object
        Dim sMethAndLine As String = ""
        ' Result flag. It starts True, is recomputed from pOutReason after the loop, and is forced
        ' False when the user cancels.
        Dim bGotOne As Boolean = True
        ' Top-level line counter for the current invoice. It is reset to 0 per invoice and
        ' incremented before use, so the first line or group gets InvoiceLineSeqNo 1 and all rows
        ' of a group share one number.
        Dim intLineNo As Integer = 0
        Dim E As String = ""
        Dim sTxnID As String = ""

        Dim sItemID As String = ""
        Dim sItemDesc As String = ""
        Dim dAmount As Decimal = 0

        ' Values captured from a group's header row and reused for its footer row after the
        ' children. They are needed because mSalesTransactionLineFromQB is replaced for every
        ' child row in between.
        Dim sGrpTxnLineID As String = ""
        Dim dtGrpCreated As DateTime
        Dim dtGrpModified As DateTime

        ' Child counter within the current group. It is reset to 0 at each group header and
        ' incremented before use, giving the children GroupDetailSeqNo 1, 2, 3 and so on.
        Dim iSub As Integer = 0
        Dim sGrpDesc As String = ""
        Dim mInvoiceRet As IInvoiceRet
        Dim mInvoiceLineGroupRet As IInvoiceLineGroupRet
        Dim mInvoiceLineRet As IInvoiceLineRet ' this is only used when the line is a regular line, not a group line
        Dim mSalesTransactionHeaderFromQB As RALRIREN.SalesTransactionHeaderFromQB

        Dim mOSalesTransactionLineFromQB As IORInvoiceLineRet
        Dim mSalesTransactionLineFromQB As RALRIREN.SalesTransactionLineFromQB

        Dim mInvoiceLineCustomFieldRetFromQB As RALRIREN.SalesTransactionLineCustomFieldFromQB
        Dim mSalesTransactionHeaderCustomFieldFromQB As RALRIREN.SalesTransactionHeaderCustomFieldFromQB

        ' Any exception that escapes a header stage or the line code lands in the outer Catch,
        ' which returns False. The Finally logs the exit on every path, including the GoTo jumps
        ' to TidyUpAndExit.
        Try
            ' Nothing or an empty list leaves every output list untouched and sets the reason to
            ' "no Invoices". The GoTo leaves the Try block, so the Finally still writes its log
            ' entries before the function returns.
            If pInvoiceRetList Is Nothing OrElse pInvoiceRetList.Count < 1 Then
                pOutReason = "no Invoices"
                GoTo TidyUpAndExit
            End If

            ' The guts of this are inside of the loop so the last one updates the syncer datestamp not the first one
            ' also don't let the datestamp advance for a voided invoice because those are never updated!!!!!
            For Counter As Integer = 0 To pInvoiceRetList.Count - 1
                mInvoiceRet = pInvoiceRetList.GetAt(Counter)
                ' An invoice whose line list is Nothing produces no rows at all and is skipped
                ' through NextInvoice10. It does not touch pOutEditSequence, pOutListID or
                ' pOutReason, so it cannot be the success that decides the result.
                If mInvoiceRet.ORInvoiceLineRetList IsNot Nothing Then
                    intLineNo = 0
                    ' A fresh header object is built per invoice. It is added to the output list
                    ' only after all five header stages below have completed, so a failing stage
                    ' leaves no partial header in the list.
                    mSalesTransactionHeaderFromQB = New RALRIREN.SalesTransactionHeaderFromQB()
                    Try
                        mSalesTransactionHeaderFromQB.TxnType = pTranType
                        ' The "&quot;" replacement runs first, then HtmlDecode turns the remaining
                        ' entities into characters, e.g. "A &amp; B" becomes "A & B". The text
                        ' fields below follow the same pattern.
                        mSalesTransactionHeaderFromQB.TxnID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.TxnID, 0).ToString.Replace("&quot;", """"))
                        sTxnID = mSalesTransactionHeaderFromQB.TxnID ' in case I need to dump the TxnID into the Err message.
                        ' Every record built in this method, whether header, line or custom field,
                        ' is stamped with MelvotorITSync.MyCompanyId.
                        mSalesTransactionHeaderFromQB.CompanyID = MelvotorITSync.MyCompanyId
                        ' The three date objects here are read without a Nothing check, unlike the
                        ' optional fields further down. Any exception from them goes to this
                        ' stage's Catch and ends the whole run.
                        mSalesTransactionHeaderFromQB.CreatedDT = Convert.ToDateTime(mInvoiceRet.TimeCreated.GetValue)
                        mSalesTransactionHeaderFromQB.ModifiedDT = Convert.ToDateTime(mInvoiceRet.TimeModified.GetValue)
                        mSalesTransactionHeaderFromQB.CustomerListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.CustomerRef.ListID, 0).ToString.Replace("&quot;", """"))
                        mSalesTransactionHeaderFromQB.TxnDate = Convert.ToDateTime(mInvoiceRet.TxnDate.GetValue)
                        mSalesTransactionHeaderFromQB.TxnNumber = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.TxnNumber, 0).ToString.Replace("&quot;", """"))
                        mSalesTransactionHeaderFromQB.RefNumber = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.RefNumber, 0).ToString.Replace("&quot;", """"))
                    Catch ex As Exception
                        E = " Exception creating general header info"
                        ' Each stage Catch appends to whatever pOutReason already holds: the stage
                        ' name, the TxnID read so far, and the VB Err number and description. It
                        ' then adds the exception details and rethrows, and the outer Catch wraps
                        ' that text once more.
                        pOutReason = pOutReason & "Get " & pTranType & " Create header general area - TxnID=" &
                            sTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                        ' The detail lookups sit in their own Try so that a failure while building
                        ' the message cannot hide the original error. Each InnerException level
                        ' falls back to "n/a" when absent.
                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                                If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex1 As Exception
                            ' just ignore this - it's just here to catch the error, I don't care what it is
                        End Try
                        ' The new exception carries pOutReason as its message. The outer Catch
                        ' therefore sees the stage text both in ex.Message and in pOutReason, and
                        ' the final reason contains it twice.
                        Throw New Exception(pOutReason)
                    End Try
                    Try
                        E = " next line is mySalesTransactionHeaderFromQB.AppliedAmount = 0 Then"
                        ' Both amounts start at zero, so transaction types that skip the
                        ' invoice-only block below still carry defined values for them.
                        mSalesTransactionHeaderFromQB.AppliedAmount = 0
                        mSalesTransactionHeaderFromQB.BalanceRemaining = 0
                        mSalesTransactionHeaderFromQB.SubTotal = QBGetDecimalVal(mInvoiceRet.Subtotal)
                        mSalesTransactionHeaderFromQB.SalesTaxTotal = QBGetDecimalVal(mInvoiceRet.SalesTaxTotal)
                        ' TotalAmount is derived rather than read from the response. For example,
                        ' a Subtotal of 100.00 and a SalesTaxTotal of 8.25 give 108.25.
                        mSalesTransactionHeaderFromQB.TotalAmount = mSalesTransactionHeaderFromQB.SalesTaxTotal + mSalesTransactionHeaderFromQB.SubTotal
                    Catch ex As Exception
                        E = " exception in  mySalesTransactionHeaderFromQB.AppliedAmount = 0 Then"
                        pOutReason = pOutReason & "Error when Initializing header financials area - TxnID=" &
                            sTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                                If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex1 As Exception
                            ' just ignore this - it's just here to catch the error, I don't care what it is
                        End Try
                        Throw New Exception(pOutReason)
                    End Try
                    Try
                        ' This is a case-sensitive string match, so only a pTranType of exactly
                        ' "Invoice" enters this block. It reads the applied amount, balance, PO
                        ' number, due and ship dates, terms, pending flag, ship method and
                        ' finance-charge flag. Any other type leaves the two amounts at zero and
                        ' the rest unassigned.
                        If mSalesTransactionHeaderFromQB.TxnType = "Invoice" Then
                            E = " Invoice applied amount"
                            mSalesTransactionHeaderFromQB.AppliedAmount = QBGetDecimalVal(mInvoiceRet.AppliedAmount)

                            E = " Invoice BalanceRemaining"
                            mSalesTransactionHeaderFromQB.BalanceRemaining = QBGetDecimalVal(mInvoiceRet.BalanceRemaining)

                            E = " Invoice PONumber"
                            ' An absent PO number is stored as an empty string rather than
                            ' Nothing. The terms and ship-method references below follow the same
                            ' pattern for both their name and ListID.
                            If mInvoiceRet.PONumber Is Nothing Then
                                mSalesTransactionHeaderFromQB.PONumber = ""
                            Else
                                mSalesTransactionHeaderFromQB.PONumber = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.PONumber, 0).ToString.Replace("&quot;", """"))
                            End If
                            E = " Invoice DueDate"
                            If mInvoiceRet.DueDate IsNot Nothing Then
                                ' DueDate is set only when the object exists. A value that prints
                                ' as empty text becomes a Nothing Date?, and a missing object
                                ' leaves the property unassigned. The value goes through ToString
                                ' before Convert.ToDateTime, and ShipDate is handled the same way.
                                mSalesTransactionHeaderFromQB.DueDate = If(mInvoiceRet.DueDate.GetValue.ToString <> "", Convert.ToDateTime(mInvoiceRet.DueDate.GetValue.ToString), CType(Nothing, Date?))
                            End If
                            E = " Invoice ShipDate"
                            If mInvoiceRet.ShipDate IsNot Nothing Then
                                mSalesTransactionHeaderFromQB.ShipDate = If(mInvoiceRet.ShipDate.GetValue.ToString <> "", Convert.ToDateTime(mInvoiceRet.ShipDate.GetValue.ToString), CType(Nothing, Date?))
                            End If
                            E = " Invoice TermsRef"
                            If mInvoiceRet.TermsRef Is Nothing Then
                                mSalesTransactionHeaderFromQB.TermsRefFullName = ""
                                mSalesTransactionHeaderFromQB.TermsRefListID = ""
                            Else

                                mSalesTransactionHeaderFromQB.TermsRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.TermsRef.FullName, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionHeaderFromQB.TermsRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.TermsRef.ListID, 0).ToString.Replace("&quot;", """"))

                            End If
                            E = " Invoice IsPending"
                            ' IsPending is assigned only when present, so the header keeps its
                            ' default when the response omits it.
                            If mInvoiceRet.IsPending IsNot Nothing Then
                                mSalesTransactionHeaderFromQB.IsPending = Convert.ToBoolean(mInvoiceRet.IsPending.GetValue)
                            End If

                            E = " Invoice ShipMethodRef"
                            If mInvoiceRet.ShipMethodRef Is Nothing Then
                                mSalesTransactionHeaderFromQB.ShipMethodRefFullName = ""
                                mSalesTransactionHeaderFromQB.ShipMethodRefListID = ""
                            Else

                                mSalesTransactionHeaderFromQB.ShipMethodRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipMethodRef.FullName, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionHeaderFromQB.ShipMethodRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipMethodRef.ListID, 0).ToString.Replace("&quot;", """"))

                            End If
                            E = " Invoice IsFinanceCharge"
                            ' This defaults to False and flips only when the flag exists and is
                            ' true. A missing flag and a false flag therefore both store False.
                            mSalesTransactionHeaderFromQB.IsFinanceCharge = False
                            If mInvoiceRet.IsFinanceCharge IsNot Nothing Then
                                If mInvoiceRet.IsFinanceCharge.GetValue Then
                                    mSalesTransactionHeaderFromQB.IsFinanceCharge = True
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        E = " Exception " & E
                        pOutReason = pOutReason & "Get " & pTranType & " - Create header type specific info - TxnID=" & sTxnID.ToString &
                            " Err=" & Err.Number & " " & Err.Description
                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                                If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex1 As Exception
                            ' just ignore this - it's just here to catch the error, I don't care what it is
                        End Try
                        Throw New Exception(pOutReason)
                    End Try
                    Try
                        E = " next line is mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                        ' This stage holds the fields common to every transaction type. The
                        ' customer message and sales rep get empty strings when their references
                        ' are absent, while FOB and Memo are read directly.
                        If mInvoiceRet.CustomerMsgRef Is Nothing Then
                            mSalesTransactionHeaderFromQB.CustomerMessageFullName = ""
                        Else

                            mSalesTransactionHeaderFromQB.CustomerMessageFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.CustomerMsgRef.FullName, 0).ToString.Replace("&quot;", """"))
                        End If
                        ' Status is set to "Active" for every header built here, whatever the
                        ' response holds.
                        mSalesTransactionHeaderFromQB.Status = "Active"
                        mSalesTransactionHeaderFromQB.FOB = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.FOB, 0).ToString.Replace("&quot;", """"))
                        If mInvoiceRet.SalesRepRef Is Nothing Then
                            mSalesTransactionHeaderFromQB.SalesRepRefFullName = ""
                            mSalesTransactionHeaderFromQB.SalesRepRefListID = ""
                        Else

                            mSalesTransactionHeaderFromQB.SalesRepRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.SalesRepRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.SalesRepRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.SalesRepRef.ListID, 0).ToString.Replace("&quot;", """"))

                        End If

                        mSalesTransactionHeaderFromQB.Memo = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.Memo, 0).ToString.Replace("&quot;", """"))

                    Catch ex As Exception
                        E = " catch in  mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                        pOutReason = pOutReason & "Get " & pTranType & " Create header other general info area - TxnID=" & sTxnID.ToString &
                            " Err=" & Err.Number & " " & Err.Description
                        Try
                            pOutReason = pOutReason & ".  Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                                If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex1 As Exception
                            ' just ignore this - it's just here to catch the error, I don't care what it is
                        End Try
                        Throw New Exception(pOutReason)
                    End Try
                    Try
                        E = " in bill/ship address block"
                        ' Each address is handled all-or-nothing. A missing bill or ship address
                        ' writes empty strings into all ten of its fields, and a present one
                        ' decodes each part separately.
                        If mInvoiceRet.BillAddress Is Nothing Then
                            mSalesTransactionHeaderFromQB.BillToAddr1 = ""
                            mSalesTransactionHeaderFromQB.BillToAddr2 = ""
                            mSalesTransactionHeaderFromQB.BillToAddr3 = ""
                            mSalesTransactionHeaderFromQB.BillToAddr4 = ""
                            mSalesTransactionHeaderFromQB.BillToAddr5 = ""
                            mSalesTransactionHeaderFromQB.BillToCity = ""
                            mSalesTransactionHeaderFromQB.BillToState = ""
                            mSalesTransactionHeaderFromQB.BillToPostalCode = ""
                            mSalesTransactionHeaderFromQB.BillToCountry = ""
                            mSalesTransactionHeaderFromQB.BillToNote = ""
                        Else

                            mSalesTransactionHeaderFromQB.BillToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToCity = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.City, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToState = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.State, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToCountry = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Country, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.BillToNote = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.BillAddress.Note, 0).ToString.Replace("&quot;", """"))
                        End If

                        If mInvoiceRet.ShipAddress Is Nothing Then
                            mSalesTransactionHeaderFromQB.ShipToAddr1 = ""
                            mSalesTransactionHeaderFromQB.ShipToAddr2 = ""
                            mSalesTransactionHeaderFromQB.ShipToAddr3 = ""
                            mSalesTransactionHeaderFromQB.ShipToAddr4 = ""
                            mSalesTransactionHeaderFromQB.ShipToAddr5 = ""
                            mSalesTransactionHeaderFromQB.ShipToCity = ""
                            mSalesTransactionHeaderFromQB.ShipToState = ""
                            mSalesTransactionHeaderFromQB.ShipToPostalCode = ""
                            mSalesTransactionHeaderFromQB.ShipToCountry = ""
                            mSalesTransactionHeaderFromQB.ShipToNote = ""
                        Else

                            mSalesTransactionHeaderFromQB.ShipToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToCity = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.City, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToState = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.State, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToCountry = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Country, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionHeaderFromQB.ShipToNote = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceRet.ShipAddress.Note, 0).ToString.Replace("&quot;", """"))
                        End If

                    Catch ex As Exception
                        E = " exception in bill/ship address block"
                        pOutReason = pOutReason & "Get " & pTranType & " Create header bill to and ship to area - TxnID=" & sTxnID.ToString &
                            " Err=" & Err.Number & " " & Err.Description
                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                                If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex1 As Exception
                            ' just ignore this - it's just here to catch the error, I don't care what it is
                        End Try
                        Throw New Exception(pOutReason)
                    End Try
                    If mSalesTransactionHeaderFromQB Is Nothing Then
                        If RetB = eRetB.Canceled Then
                            GoTo NextInvoice10
                        End If
                    End If
                    ' The header is committed here, before custom fields, linked transactions and
                    ' lines. If the line code below fails, this header stays in the list while the
                    ' method returns False.
                    pSalesTransactionHeaderFromQBLO.Add(mSalesTransactionHeaderFromQB)
                    ' Each header custom field becomes one row, keyed back to the header by TxnID.
                    ' The row carries the header's created and modified times rather than any of
                    ' its own.
                    If mInvoiceRet.DataExtRetList IsNot Nothing Then
                        If mInvoiceRet.DataExtRetList.Count > 0 Then ' do NOT get the custom feidls if my object doesn't allow them
                            Dim iCustomFieldCount As Short = 0
                            Dim mDataExtRet As IDataExtRet
                            For iCustomFieldCount = 0 To mInvoiceRet.DataExtRetList.Count - 1
                                mDataExtRet = mInvoiceRet.DataExtRetList.GetAt(iCustomFieldCount)
                                mSalesTransactionHeaderCustomFieldFromQB = New RALRIREN.SalesTransactionHeaderCustomFieldFromQB
                                mSalesTransactionHeaderCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                mSalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID = mSalesTransactionHeaderFromQB.TxnID
                                mSalesTransactionHeaderCustomFieldFromQB.CreatedDT = mSalesTransactionHeaderFromQB.CreatedDT
                                mSalesTransactionHeaderCustomFieldFromQB.ModifiedDT = mSalesTransactionHeaderFromQB.ModifiedDT
                                mSalesTransactionHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(mDataExtRet.DataExtName, 0)
                                mSalesTransactionHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(mDataExtRet.DataExtValue, 200)
                                mSalesTransactionHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(mDataExtRet.DataExtType, 0)
                                If mSalesTransactionHeaderCustomFieldFromQB IsNot Nothing Then
                                    pSalesTransactionHeaderCustomFieldFromQBLO.Add(mSalesTransactionHeaderCustomFieldFromQB)
                                    ' At Debug verbosity or higher, each added custom field is
                                    ' written to the debug log with its TxnID, name and value.
                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                        fnDebug("add invoicecustomfield " & mSalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID &
                                                                    " " & mSalesTransactionHeaderCustomFieldFromQB.DataExtName.ToString &
                                                                    " " & mSalesTransactionHeaderCustomFieldFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)

                                    End If
                                End If
                            Next
                        End If
                    End If
                    ' Linked transactions are gathered only when the caller asks for them and the
                    ' invoice has at least one. The helper receives the header's identifiers,
                    ' dates and numbers so its rows can be tied back to this invoice, and
                    ' pOutReason is passed to it as well.
                    If pGetLinked = True Then
                        ' Add Linked Transaction info to the Invoice data
                        ' add in the header if appropriate
                        If mInvoiceRet.LinkedTxnList IsNot Nothing Then
                            If mInvoiceRet.LinkedTxnList.Count > 0 Then
                                ' TxnDate.Value unwraps the nullable date. It was assigned from
                                ' Convert.ToDateTime in the first header stage, so it holds a
                                ' value by this point.
                                Call PopulateRALRIRENLinkedTransactionData(pTranType, mInvoiceRet.LinkedTxnList, pSalesTransactionLinkedTransactionFromQBLO, mSalesTransactionHeaderFromQB.CreatedDT, mSalesTransactionHeaderFromQB.ModifiedDT,
                                                                       mSalesTransactionHeaderFromQB.CustomerListID, mSalesTransactionHeaderFromQB.TxnID, mSalesTransactionHeaderFromQB.TxnDate.Value, mSalesTransactionHeaderFromQB.RefNumber, mSalesTransactionHeaderFromQB.TxnNumber, pOutReason)
                            End If
                        End If
                    End If
                    ' Top-level lines are walked in response order. Each entry is either a group
                    ' or a single item line, and any other ortype is passed over without adding a
                    ' row.
                    Dim z As Integer = mInvoiceRet.ORInvoiceLineRetList.Count - 1
                    For Counter1 As Integer = 0 To z
                        ' GetAt returns the OR wrapper, and its ortype decides which of its two
                        ' members, InvoiceLineGroupRet or InvoiceLineRet, is read.
                        mOSalesTransactionLineFromQB = mInvoiceRet.ORInvoiceLineRetList.GetAt(Counter1)
                        ' A group writes, in order, a GroupHeader row, one GroupItem row per
                        ' child, then a GroupFooter row. Take an invoice with an item, then a
                        ' two-item group, then another item. Its rows as
                        ' InvoiceLineSeqNo/GroupDetailSeqNo are: Item 1, GroupHeader 2/0,
                        ' GroupItem 2/1, GroupItem 2/2, GroupFooter 2/999, Item 3.
                        If mOSalesTransactionLineFromQB.ortype = ENORInvoiceLineRet.orilrInvoiceLineGroupRet Then
                            mInvoiceLineGroupRet = mOSalesTransactionLineFromQB.InvoiceLineGroupRet
                            mSalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                            intLineNo = intLineNo + 1
                            iSub = 0

                            ' The header row carries the group's item reference, quantity and
                            ' TxnLineID but no description or total. Those two values are held
                            ' back and written to the footer instead.
                            mSalesTransactionLineFromQB.LineType = "GroupHeader"
                            mSalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            mSalesTransactionLineFromQB.CreatedDT = mSalesTransactionHeaderFromQB.CreatedDT
                            mSalesTransactionLineFromQB.ModifiedDT = mSalesTransactionHeaderFromQB.ModifiedDT
                            mSalesTransactionLineFromQB.TxnHeaderID = mSalesTransactionHeaderFromQB.TxnID
                            If mInvoiceLineGroupRet.ItemGroupRef IsNot Nothing Then
                                mSalesTransactionLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineGroupRet.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineGroupRet.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", """"))
                            End If
                            ' The header uses 0, children use 1 to n and the footer uses 999,
                            ' which keeps each row of one group distinct under its shared
                            ' InvoiceLineSeqNo.
                            mSalesTransactionLineFromQB.GroupDetailSeqNo = 0
                            Dim iQuantity As Decimal = 0
                            iQuantity = QBGetDecimalVal(mInvoiceLineGroupRet.Quantity)
                            mSalesTransactionLineFromQB.QuantitySold = iQuantity
                            mSalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionLineFromQB.InvoiceLineSeqNo = intLineNo

                            mSalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                            ' set values to add to the group footer so that we can base creating the footer on a non-empty list
                            Try
                                ' CObj makes these late-bound calls, resolved at run time instead
                                ' of against the interface. Any failure there is swallowed by the
                                ' Catch and leaves Other1 and Other2 unassigned on this row.
                                mSalesTransactionLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(CObj(mInvoiceLineGroupRet).Other1, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(CObj(mInvoiceLineGroupRet).Other2, 0).ToString.Replace("&quot;", """"))
                            Catch ex As Exception
                                ' field not implemented prior to 10.0
                            End Try
                            ' The footer's TxnLineID is the trimmed group TxnLineID plus "-GF", so
                            ' " 12-345 " becomes "12-345-GF". This gives the footer an id distinct
                            ' from the header row it pairs with.
                            sGrpTxnLineID = mSalesTransactionLineFromQB.TxnLineID.Trim & "-GF"
                            ' The group description and TotalAmount are captured now for the
                            ' footer. The children loop below reuses mSalesTransactionLineFromQB,
                            ' so they must be saved before it runs.
                            sGrpDesc = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineGroupRet.Desc, 0).ToString.Replace("&quot;", """"))
                            dAmount = QBGetDecimalVal(mInvoiceLineGroupRet.TotalAmount)
                            sItemID = mSalesTransactionLineFromQB.ItemRefListID
                            ' The footer timestamps come from the group header row, which took
                            ' them from the invoice header.
                            dtGrpCreated = mSalesTransactionLineFromQB.CreatedDT
                            dtGrpModified = mSalesTransactionLineFromQB.ModifiedDT

                            ' The group header row is added before its children are read. The
                            ' custom fields below attach to this row because
                            ' mSalesTransactionLineFromQB still refers to it. If the child loop
                            ' ran first, they would attach to the last child instead.
                            pSalesTransactionLineFromQBLO.Add(mSalesTransactionLineFromQB)

                            If mInvoiceLineGroupRet.DataExtRetList IsNot Nothing Then
                                If mInvoiceLineGroupRet.DataExtRetList.Count > 0 Then ' do NOT get the custom feidls if my object doesn't allow them
                                    Dim iLineCustomFieldCount As Short = 0
                                    Dim mInvoiceLineDataExtRet As IDataExtRet
                                    For iLineCustomFieldCount = 0 To mInvoiceLineGroupRet.DataExtRetList.Count - 1
                                        mInvoiceLineDataExtRet = mInvoiceLineGroupRet.DataExtRetList.GetAt(iLineCustomFieldCount)
                                        mInvoiceLineCustomFieldRetFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                        mInvoiceLineCustomFieldRetFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                        ' Line custom fields are keyed by the pair of header TxnID
                                        ' and line TxnLineID, and they inherit the owning line's
                                        ' timestamps.
                                        mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID = mSalesTransactionLineFromQB.TxnHeaderID
                                        mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID = mSalesTransactionLineFromQB.TxnLineID
                                        mInvoiceLineCustomFieldRetFromQB.CreatedDT = mSalesTransactionLineFromQB.CreatedDT
                                        mInvoiceLineCustomFieldRetFromQB.ModifiedDT = mSalesTransactionLineFromQB.ModifiedDT
                                        mInvoiceLineCustomFieldRetFromQB.DataExtName = QBGetStringVal(mInvoiceLineDataExtRet.DataExtName, 0)
                                        mInvoiceLineCustomFieldRetFromQB.DataExtValue = QBGetStringVal(mInvoiceLineDataExtRet.DataExtValue, 200)
                                        mInvoiceLineCustomFieldRetFromQB.DataExtType = QBGetStringVal(mInvoiceLineDataExtRet.DataExtType, 0)
                                        If mInvoiceLineCustomFieldRetFromQB IsNot Nothing Then
                                            pSalesTransactionLineCustomFieldFromQBLO.Add(mInvoiceLineCustomFieldRetFromQB)
                                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                                fnDebug("add Invoicelinecustomfield " & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID & "/" & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID &
                                                                            " " & mInvoiceLineCustomFieldRetFromQB.DataExtName.ToString &
                                                                            " " & mInvoiceLineCustomFieldRetFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                            ' "Is Nothing = False" reads as IsNot Nothing. A group without a child
                            ' list still gets its header and footer rows.
                            If mInvoiceLineGroupRet.InvoiceLineRetList Is Nothing = False Then
                                Dim x As Integer = mInvoiceLineGroupRet.InvoiceLineRetList.Count - 1
                                For Counter2 As Integer = 0 To x
                                    ' Each child gets a new row object. The header row added above
                                    ' stays in the list because the list holds its own reference
                                    ' to it.
                                    mInvoiceLineRet = mInvoiceLineGroupRet.InvoiceLineRetList.GetAt(Counter2)
                                    mSalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                                    iSub = iSub + 1
                                    mSalesTransactionLineFromQB.LineType = "GroupItem"
                                    mSalesTransactionLineFromQB.GroupDetailSeqNo = iSub
                                    mSalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                    mSalesTransactionLineFromQB.CreatedDT = mSalesTransactionHeaderFromQB.CreatedDT
                                    mSalesTransactionLineFromQB.ModifiedDT = mSalesTransactionHeaderFromQB.ModifiedDT
                                    mSalesTransactionLineFromQB.TxnHeaderID = mSalesTransactionHeaderFromQB.TxnID
                                    If mInvoiceLineRet.ItemRef IsNot Nothing Then
                                        mSalesTransactionLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                        mSalesTransactionLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                                    End If
                                    ' Every child copies the print-items flag of its enclosing
                                    ' group, so all children of one group share the same value.
                                    mSalesTransactionLineFromQB.PrintItemsInGroup = mInvoiceLineGroupRet.IsPrintItemsInGroup.GetValue
                                    mSalesTransactionLineFromQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Desc, 0).ToString.Replace("&quot;", """"))
                                    mSalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(mInvoiceLineRet.Amount)
                                    mSalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(mInvoiceLineRet.Quantity)
                                    ' Rate and RatePercent are read together from the ORRate
                                    ' element when it is present, each through QBGetDecimalVal.
                                    ' When ORRate is absent, neither property is assigned.
                                    If mInvoiceLineRet.ORRate IsNot Nothing Then
                                        mSalesTransactionLineFromQB.Rate = QBGetDecimalVal(mInvoiceLineRet.ORRate.Rate)
                                        mSalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(mInvoiceLineRet.ORRate.RatePercent)
                                    End If

                                    ' The unit-of-measure fields are assigned only when present.
                                    ' Unlike most text fields here, they are stored without HTML
                                    ' decoding.
                                    If mInvoiceLineRet.UnitOfMeasure IsNot Nothing Then
                                        mSalesTransactionLineFromQB.UOM = QBGetStringVal(mInvoiceLineRet.UnitOfMeasure, 0)
                                    End If
                                    If mInvoiceLineRet.OverrideUOMSetRef IsNot Nothing Then
                                        mSalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(mInvoiceLineRet.OverrideUOMSetRef.FullName, 0)
                                        mSalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(mInvoiceLineRet.OverrideUOMSetRef.ListID, 0)
                                    End If
                                    ' Children reuse the group's InvoiceLineSeqNo because
                                    ' intLineNo is not incremented inside the child loop.
                                    mSalesTransactionLineFromQB.InvoiceLineSeqNo = intLineNo
                                    mSalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                                    Try
                                        mSalesTransactionLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                                        mSalesTransactionLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                                    Catch ex As Exception
                                        ' field not implemented prior to 10.0
                                    End Try
                                    ' Each child row is added before its own custom fields are
                                    ' read, so those fields link to this child's TxnLineID rather
                                    ' than the group's.
                                    pSalesTransactionLineFromQBLO.Add(mSalesTransactionLineFromQB)

                                    If mInvoiceLineRet.DataExtRetList IsNot Nothing Then
                                        If mInvoiceLineRet.DataExtRetList.Count > 0 Then ' do NOT get the custom feidls if my object doesn't allow them
                                            Dim iLineCustomFieldCount As Short = 0
                                            Dim mInvoiceLineDataExtRet As IDataExtRet
                                            For iLineCustomFieldCount = 0 To mInvoiceLineRet.DataExtRetList.Count - 1
                                                mInvoiceLineDataExtRet = mInvoiceLineRet.DataExtRetList.GetAt(iLineCustomFieldCount)
                                                mInvoiceLineCustomFieldRetFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                                mInvoiceLineCustomFieldRetFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                                mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID = mSalesTransactionLineFromQB.TxnHeaderID
                                                mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID = mSalesTransactionLineFromQB.TxnLineID
                                                mInvoiceLineCustomFieldRetFromQB.CreatedDT = mSalesTransactionLineFromQB.CreatedDT
                                                mInvoiceLineCustomFieldRetFromQB.ModifiedDT = mSalesTransactionLineFromQB.ModifiedDT
                                                mInvoiceLineCustomFieldRetFromQB.DataExtName = QBGetStringVal(mInvoiceLineDataExtRet.DataExtName, 0)
                                                mInvoiceLineCustomFieldRetFromQB.DataExtValue = QBGetStringVal(mInvoiceLineDataExtRet.DataExtValue, 200)
                                                mInvoiceLineCustomFieldRetFromQB.DataExtType = QBGetStringVal(mInvoiceLineDataExtRet.DataExtType, 0)
                                                If mInvoiceLineCustomFieldRetFromQB IsNot Nothing Then
                                                    pSalesTransactionLineCustomFieldFromQBLO.Add(mInvoiceLineCustomFieldRetFromQB)
                                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                                        fnDebug("add Invoicelinecustomfield " & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID & "/" & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID &
                                                                                    " " & mInvoiceLineCustomFieldRetFromQB.DataExtName.ToString &
                                                                                    " " & mInvoiceLineCustomFieldRetFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If
                                Next
                            End If
                            ' add a group footer
                            E = "create group footer"
                            ' The footer is built even when the group had no child list, so every
                            ' group yields at least a header row and a footer row.
                            mSalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                            mSalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            mSalesTransactionLineFromQB.LineType = "GroupFooter"
                            mSalesTransactionLineFromQB.GroupDetailSeqNo = 999
                            ' TxnHeaderID here comes straight from the invoice TxnID through
                            ' QBGetStringVal alone. It is not copied from the decoded header value
                            ' that the other rows use.
                            mSalesTransactionLineFromQB.TxnHeaderID = QBGetStringVal(mInvoiceRet.TxnID, 0)
                            mSalesTransactionLineFromQB.TxnLineID = sGrpTxnLineID
                            mSalesTransactionLineFromQB.Description = sGrpDesc
                            ' The group's TotalAmount is stored on the footer row, so the group
                            ' total sits there rather than on the header row.
                            mSalesTransactionLineFromQB.LineTotal = dAmount
                            mSalesTransactionLineFromQB.CreatedDT = dtGrpCreated
                            mSalesTransactionLineFromQB.ModifiedDT = dtGrpModified
                            ' Sharing intLineNo ties the footer to the same top-level position as
                            ' its header and children.
                            mSalesTransactionLineFromQB.InvoiceLineSeqNo = intLineNo
                            pSalesTransactionLineFromQBLO.Add(mSalesTransactionLineFromQB)
                        ElseIf mOSalesTransactionLineFromQB.ortype = ENORInvoiceLineRet.orilrInvoiceLineRet Then
                            ' begin old line item code
                            mInvoiceLineRet = mOSalesTransactionLineFromQB.InvoiceLineRet
                            mSalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                            ' A plain line takes the next top-level number and gets no
                            ' GroupDetailSeqNo assignment.
                            intLineNo = intLineNo + 1

                            mSalesTransactionLineFromQB.LineType = "Item"
                            mSalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            mSalesTransactionLineFromQB.CreatedDT = mSalesTransactionHeaderFromQB.CreatedDT
                            mSalesTransactionLineFromQB.ModifiedDT = mSalesTransactionHeaderFromQB.ModifiedDT
                            mSalesTransactionLineFromQB.TxnHeaderID = mSalesTransactionHeaderFromQB.TxnID
                            If mInvoiceLineRet.ItemRef IsNot Nothing Then
                                mSalesTransactionLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                            End If
                            mSalesTransactionLineFromQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Desc, 0).ToString.Replace("&quot;", """"))
                            mSalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(mInvoiceLineRet.Amount)
                            mSalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(mInvoiceLineRet.Quantity)
                            If mInvoiceLineRet.ORRate IsNot Nothing Then
                                mSalesTransactionLineFromQB.Rate = QBGetDecimalVal(mInvoiceLineRet.ORRate.Rate)
                                mSalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(mInvoiceLineRet.ORRate.RatePercent)
                            End If

                            If mInvoiceLineRet.UnitOfMeasure IsNot Nothing Then
                                mSalesTransactionLineFromQB.UOM = QBGetStringVal(mInvoiceLineRet.UnitOfMeasure, 0)
                            End If
                            If mInvoiceLineRet.OverrideUOMSetRef IsNot Nothing Then
                                mSalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(mInvoiceLineRet.OverrideUOMSetRef.FullName, 0)
                                mSalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(mInvoiceLineRet.OverrideUOMSetRef.ListID, 0)
                            End If
                            ' The sequence number and TxnLineID are set before the row is added,
                            ' because the custom-field rows below copy TxnLineID from it.
                            mSalesTransactionLineFromQB.InvoiceLineSeqNo = intLineNo
                            mSalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                            Try
                                mSalesTransactionLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                                mSalesTransactionLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(mInvoiceLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                            Catch ex As Exception
                                ' field not implemented prior to 10.0
                            End Try
                            ' The row is added before its custom fields, following the same
                            ' pattern as group children, so each custom field references this
                            ' line's TxnLineID.
                            pSalesTransactionLineFromQBLO.Add(mSalesTransactionLineFromQB)

                            If mInvoiceLineRet.DataExtRetList IsNot Nothing Then
                                If mInvoiceLineRet.DataExtRetList.Count > 0 Then ' do NOT get the custom feidls if my object doesn't allow them
                                    Dim iLineCustomFieldCount As Short = 0
                                    Dim mInvoiceLineDataExtRet As IDataExtRet
                                    For iLineCustomFieldCount = 0 To mInvoiceLineRet.DataExtRetList.Count - 1
                                        mInvoiceLineDataExtRet = mInvoiceLineRet.DataExtRetList.GetAt(iLineCustomFieldCount)
                                        mInvoiceLineCustomFieldRetFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                        mInvoiceLineCustomFieldRetFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                        mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID = mSalesTransactionLineFromQB.TxnHeaderID
                                        mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID = mSalesTransactionLineFromQB.TxnLineID
                                        mInvoiceLineCustomFieldRetFromQB.CreatedDT = mSalesTransactionLineFromQB.CreatedDT
                                        mInvoiceLineCustomFieldRetFromQB.ModifiedDT = mSalesTransactionLineFromQB.ModifiedDT
                                        mInvoiceLineCustomFieldRetFromQB.DataExtName = QBGetStringVal(mInvoiceLineDataExtRet.DataExtName, 0)
                                        mInvoiceLineCustomFieldRetFromQB.DataExtValue = QBGetStringVal(mInvoiceLineDataExtRet.DataExtValue, 200)
                                        mInvoiceLineCustomFieldRetFromQB.DataExtType = QBGetStringVal(mInvoiceLineDataExtRet.DataExtType, 0)
                                        If mInvoiceLineCustomFieldRetFromQB IsNot Nothing Then
                                            pSalesTransactionLineCustomFieldFromQBLO.Add(mInvoiceLineCustomFieldRetFromQB)
                                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                                fnDebug("add invoicelinecustomfield " & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnHeaderID & "/" & mInvoiceLineCustomFieldRetFromQB.SalesTransactionLineTxnLineID &
                                                                                    " " & mInvoiceLineCustomFieldRetFromQB.DataExtName.ToString &
                                                                                    " " & mInvoiceLineCustomFieldRetFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    Next
                Else
                    ' Jumping to NextInvoice10 also bypasses the cancellation check below. A stop
                    ' request is therefore noticed only after an invoice that had a line list.
                    GoTo NextInvoice10
                End If
                ' These are overwritten for each processed invoice, so after the loop they hold
                ' the EditSequence and TxnID of the last invoice processed.
                pOutEditSequence = mInvoiceRet.EditSequence.GetValue
                pOutListID = mInvoiceRet.TxnID.GetValue
                ' "success" is what the post-loop test looks for. It stays in place until a later
                ' invoice overwrites it or a stage Catch appends error text after it.
                pOutReason = "success"

                ' DoEvents lets the form's message queue run between invoices, which lets a stop
                ' request set MelvotorITSync.bStop while this loop is busy.
                System.Windows.Forms.Application.DoEvents()
                If MelvotorITSync.bStop Then
                    bGotOne = False
                    ' On a stop request RetB is set to Canceled and the result is forced False.
                    ' Lists already filled keep the rows added so far.
                    RetB = eRetB.Canceled
                    pOutReason = "Populate Invoices: User canceled sync"

                    ' The jump leaves the Try through the Finally, so the cancel reason is logged
                    ' before the function returns False.
                    GoTo TidyUpAndExit
                End If
NextInvoice10:
            Next
            ' The result depends only on the last reason written, and "success" from the final
            ' processed invoice gives True. If every invoice was skipped for having no lines,
            ' pOutReason still holds the caller's incoming value. That gives False unless the
            ' value was "success" in any letter case.
            bGotOne = pOutReason.ToLower = "success"
            ' On success the reason is handed back empty, so callers see an empty pOutReason
            ' rather than "success".
            pOutReason = ""
            If bGotOne = False Then
                pOutReason = "Populating RALRIREN Invoice info from QB data failed " & sMethAndLine
            End If
        Catch ex As Exception
            ' The outer Catch puts the run-level context, including the current bGotOne value, in
            ' front of the accumulated stage text. It then appends the exception's own message and
            ' inner details.
            pOutReason = "Populate RALRIREN Invoice Info Err=" & bGotOne & " " & pOutReason
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " &
                    If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex1 As Exception
                ' just ignore this - it's just here to catch the error, I don't care what it is
            End Try
            ' Returning from the Catch skips TidyUpAndExit, but the Finally still runs first.
            Return False
        Finally
            ' The Finally runs on every exit path: normal end, GoTo jump or exception. It writes
            ' the outcome and reason to the debug log and an INFO entry to the error log.
            Dim sMsg As String = "Populate Invoices Exit " & bGotOne & " " & pOutReason & sMethAndLine
            fnDebug(sMsg, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate Invoices " & sMethAndLine, False, "", "", "", "", "", "", "Added")
        End Try
TidyUpAndExit:
        ' This line is reached after the loop, on an empty list, or on cancellation, and returns
        ' the flag boxed as Object.
        Return bGotOne
    End Function
End Module
End Namespace
