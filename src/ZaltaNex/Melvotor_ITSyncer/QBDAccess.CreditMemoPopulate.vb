' Converts the QuickBooks credit memos returned through the QBFC16 interop into flat RALRIREN
' records, appending them to lists the caller passes by reference: one header per memo, header and
' line custom fields, sales lines and, optionally, linked transactions.
' PopulateRALRIRENCreditMemoData fills each memo's header in guarded sections, and an error in any
' section stops the whole run. It then expands the memo's line list so that a group becomes a
' GroupHeader row, one GroupItem row per member and a built GroupFooter row, while a plain line
' becomes one Item row. Text values pass through QBGetStringVal and then entity decoding, and
' amounts pass through QBGetDecimalVal. Success, cancellation and error text all come back through
' the ByRef pOutReason.
Imports System.Web
Imports ZaltaNex.Melvotor_ITSyncer
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "Create, Populate"

    ''' <summary>
    ''' The function returns True and clears pOutReason when the loop ends with pOutReason equal to
    ''' success (compared in lower case). An empty or Nothing memo list also returns True, with the
    ''' reason no CreditMemos. A user stop returns False with a cancel message, and any exception
    ''' returns False with the collected error text. The output lists are only appended to, never
    ''' cleared, so the caller must pass existing lists. Entries already in them stay, as do records
    ''' added for memos handled before a failing one.
    ''' </summary>
    Private Function PopulateRALRIRENCreditMemoData(pTranType As String, pCreditMemoRetList As Interop.QBFC16.ICreditMemoRetList, pGetLinked As Boolean, ByRef pSalesTransactionHeaderFromQBLO As List(Of RALRIREN.SalesTransactionHeaderFromQB), ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB), ByRef pSalesTransactionLineFromQBLO As List(Of RALRIREN.SalesTransactionLineFromQB), ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB), ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB), Optional ByRef pOutReason As String = "", Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "")
        Dim functionReturnValue As Boolean

        Dim ltmpStr As String = ""
        ' This starts as True so the early exit for an empty list reports success. It is only
        ' recomputed after the loop, or set to False on cancel.
        functionReturnValue = True
        ' lLineCount numbers the top-level lines within one memo and is reset for each memo.
        ' lGroupLineCount numbers the members inside the current group and is reset at each group
        ' header.
        Dim lLineCount As Integer = 0
        Dim lGroupLineCount As Integer = 0
        ' sLoc records which field or section is being filled. sTmpMsg holds the current memo's
        ' decoded TxnID, so each section's error text can name the memo.
        Dim sLoc As String = ""
        Dim sTmpMsg As String = ""

        Dim lItemRefListID As String = ""

        ' These three are captured from a group header so the GroupFooter row, built after the
        ' group's members, can reuse the group's line ID, description and total amount.
        Dim lBaseGF As String = ""
        Dim lDescGF As String = ""
        Dim lAmtGF As Decimal = 0
        ' These are the group header's timestamps, kept for the footer row. They always equal the
        ' memo header's TimeCreated and TimeModified.
        Dim dtLineCreateDate As DateTime
        Dim dtLineModifyDate As DateTime
        Try
            ' Populate QB CreditMemo information

            If pCreditMemoRetList Is Nothing OrElse pCreditMemoRetList.Count < 1 Then
                ' An empty list is not treated as a failure. Exit Try skips the loop, the Finally
                ' block logs, and execution falls through to ExitFunction, returning the initial
                ' True with this reason.
                pOutReason = "no CreditMemos"
                Exit Try
            End If

            Dim inCreditMemo As Integer

            ' Memos are read in list order. Every header section rethrows on error to the outer
            ' Catch, so one bad memo ends the loop for all memos after it.
            For inCreditMemo = 0 To pCreditMemoRetList.Count - 1
                'Load a QB RALRIREN Wrapper Object with each QuickBooks CreditMemo record
                ' then populate a RALRIREN Sales Transaction Header object (BASE of the CreditMemo Sales Transaction) from the QB object.
                Dim QBCreditMemoWrapper As Interop.QBFC16.ICreditMemoRet = pCreditMemoRetList.GetAt(inCreditMemo)
                ' A memo with no line list is skipped entirely. It produces no header,
                ' custom-field, linked or line records, and it does not set pOutReason to success.
                If QBCreditMemoWrapper.ORCreditMemoLineRetList Is Nothing Then
                    GoTo NextQBCreditMemoWrapper
                End If
                ' Line numbering restarts for each memo, so InvoiceLineSeqNo values begin at 1
                ' within every credit memo.
                lLineCount = 0
                Dim mySalesTransactionHeaderFromQB As New RALRIREN.SalesTransactionHeaderFromQB

                Try

                    ' TxnType is copied from pTranType rather than read from QuickBooks, and the
                    ' same value labels the error messages built in the Catch blocks.
                    mySalesTransactionHeaderFromQB.TxnType = pTranType

                    ' "&quot;" is turned into a double quote first, then HtmlDecode converts the
                    ' remaining entities. Most string fields below get the same treatment.
                    ' Custom-field, UOM and footer header IDs are stored as returned.
                    mySalesTransactionHeaderFromQB.TxnID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.TxnID, 0).ToString.Replace("&quot;", """"))
                    ' This is saved right after TxnID is decoded, so any error later in this memo
                    ' can quote the memo's TxnID.
                    sTmpMsg = mySalesTransactionHeaderFromQB.TxnID

                    ' Every header, line and custom-field record built in this function gets the
                    ' same company ID from MelvotorITSync.MyCompanyId.
                    mySalesTransactionHeaderFromQB.CompanyID = MelvotorITSync.MyCompanyId

                    ' These two timestamps are copied onto every custom field and line record of
                    ' this memo below. They act as the memo's creation and change times everywhere
                    ' in the output.
                    mySalesTransactionHeaderFromQB.CreatedDT = Convert.ToDateTime(QBCreditMemoWrapper.TimeCreated.GetValue)
                    mySalesTransactionHeaderFromQB.ModifiedDT = Convert.ToDateTime(QBCreditMemoWrapper.TimeModified.GetValue)

                    mySalesTransactionHeaderFromQB.CustomerListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.CustomerRef.ListID, 0).ToString.Replace("&quot;", """"))

                    ' Convert.ToDateTime is applied without a Nothing check. Any conversion error
                    ' here falls into the Catch below and ends the run.
                    mySalesTransactionHeaderFromQB.TxnDate = Convert.ToDateTime(QBCreditMemoWrapper.TxnDate.GetValue)

                    mySalesTransactionHeaderFromQB.TxnNumber = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.TxnNumber, 0).ToString.Replace("&quot;", """"))

                    ' For example, a RefNumber returned as A&amp;B&quot;1 becomes A&amp;B"1 after
                    ' Replace, then A&B"1 after HtmlDecode.
                    mySalesTransactionHeaderFromQB.RefNumber = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.RefNumber, 0).ToString.Replace("&quot;", """"))
                Catch ex As Exception
                    ' Every header section's Catch follows the same pattern. It appends the
                    ' section label, the TxnID and the VB Err values to pOutReason, adds the
                    ' exception message and up to two levels of inner exception, then throws a new
                    ' exception carrying that text.
                    sLoc = " Exception creating general header info"
                    pOutReason &= "Get " & pTranType & " Create header general area - TxnID=" & sTmpMsg.ToString & " Err=" & Err.Number & " " & Err.Description
                    ' The nested Try stops a failure while formatting the details from replacing
                    ' the original error. Any text appended before such a failure is kept.
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch ex2 As Exception
                        'Do nothing
                    End Try

                    ' Throwing here passes control to the outer Catch, which wraps pOutReason
                    ' again and returns False, so no later memo is read.
                    Throw New Exception(pOutReason)
                End Try
                'Populate RALRIREN Header record - financials area
                Try

                    sLoc = " CreditMemo BalanceRemaining"
                    ' QuickBooks' CreditRemaining, the unused part of the credit, is stored as the
                    ' header's BalanceRemaining.
                    mySalesTransactionHeaderFromQB.BalanceRemaining = QBGetDecimalVal(QBCreditMemoWrapper.CreditRemaining)

                    mySalesTransactionHeaderFromQB.SubTotal = QBGetDecimalVal(QBCreditMemoWrapper.Subtotal)

                    mySalesTransactionHeaderFromQB.SalesTaxTotal = QBGetDecimalVal(QBCreditMemoWrapper.SalesTaxTotal)

                    ' TotalAmount is rebuilt from the subtotal plus tax rather than read as one
                    ' value. For example, SubTotal 100.00 and SalesTaxTotal 8.00 give TotalAmount
                    ' 108.00.
                    mySalesTransactionHeaderFromQB.TotalAmount = mySalesTransactionHeaderFromQB.SalesTaxTotal + mySalesTransactionHeaderFromQB.SubTotal

                    sLoc = " CreditMemo applied amount"
                    ' The applied amount is whatever part of the total is no longer remaining.
                    ' With TotalAmount 108.00 and CreditRemaining 30.00 it is 78.00, and a credit
                    ' that has not been used at all gives 0.
                    mySalesTransactionHeaderFromQB.AppliedAmount = mySalesTransactionHeaderFromQB.TotalAmount - mySalesTransactionHeaderFromQB.BalanceRemaining

                Catch ex As Exception
                    sLoc = " exception in  mySalesTransactionHeaderFromQB.AppliedAmount = 0 Then"
                    ' This uses the same reporting pattern as the general section; only the
                    ' leading label differs.
                    pOutReason &= "Error when Initializing header financials area - TxnID=" & sTmpMsg.ToString & " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch ex2 As Exception
                        'Do nothing
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    ' Optional references are checked for Nothing first. When a reference is
                    ' absent, its name and ListID both become empty strings instead of being read
                    ' from a missing object.
                    sLoc = " CreditMemo PONumber"
                    If QBCreditMemoWrapper.PONumber Is Nothing Then
                        mySalesTransactionHeaderFromQB.PONumber = ""
                    Else
                        mySalesTransactionHeaderFromQB.PONumber = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.PONumber, 0).ToString.Replace("&quot;", """"))
                    End If

                    sLoc = " CreditMemo TermsRef"
                    If QBCreditMemoWrapper.TermsRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.TermsRefFullName = ""
                        mySalesTransactionHeaderFromQB.TermsRefListID = ""
                    Else
                        mySalesTransactionHeaderFromQB.TermsRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.TermsRef.FullName, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.TermsRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.TermsRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If

                    sLoc = " CreditMemo IsFinanceCharge"
                    ' Credit memos are always recorded as not being finance charges.
                    mySalesTransactionHeaderFromQB.IsFinanceCharge = False
                    sLoc = " CreditMemo ShipDate"
                    ' The ship date is only touched when QuickBooks returned the element. When it
                    ' is absent, the field keeps the default of the new header object.
                    If QBCreditMemoWrapper.ShipDate IsNot Nothing Then
                        ' A ship date whose text is empty becomes Nothing in the nullable Date.
                        ' Any other text goes through Convert.ToDateTime.
                        mySalesTransactionHeaderFromQB.ShipDate = If(QBCreditMemoWrapper.ShipDate.GetValue.ToString <> "", Convert.ToDateTime(QBCreditMemoWrapper.ShipDate.GetValue.ToString), CType(Nothing, Date?))
                    End If

                    sLoc = " CreditMemo IsPending"
                    ' A missing IsPending element is read as False rather than left unset.
                    If QBCreditMemoWrapper.IsPending Is Nothing Then
                        mySalesTransactionHeaderFromQB.IsPending = False
                    Else
                        mySalesTransactionHeaderFromQB.IsPending = Convert.ToBoolean(QBCreditMemoWrapper.IsPending.GetValue)
                    End If

                    sLoc = " CreditMemo ShipMethodRef"
                    If QBCreditMemoWrapper.ShipMethodRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.ShipMethodRefFullName = ""
                        mySalesTransactionHeaderFromQB.ShipMethodRefListID = ""
                    Else
                        mySalesTransactionHeaderFromQB.ShipMethodRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipMethodRef.FullName, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipMethodRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipMethodRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If


                    sLoc = " CreditMemo IsFinanceCharge"
                    mySalesTransactionHeaderFromQB.IsFinanceCharge = False

                Catch ex As Exception
                    ' sLoc is updated before each field in this section, so prefixing it with
                    ' Exception names the exact field that was being read when the section failed.
                    sLoc = " Exception " & sLoc
                    pOutReason &= "Get " & pTranType & " - Create header type specific info - TxnID=" & sTmpMsg.ToString & " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch ex2 As Exception
                        'Do nothing
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    sLoc = " next line is mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    If QBCreditMemoWrapper.CustomerMsgRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.CustomerMessageFullName = ""
                    Else
                        mySalesTransactionHeaderFromQB.CustomerMessageFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.CustomerMsgRef.FullName, 0).ToString.Replace("&quot;", """"))
                    End If
                    ' Status is fixed to Active for every header populated here; nothing from
                    ' QuickBooks changes it.
                    mySalesTransactionHeaderFromQB.Status = "Active"
                    mySalesTransactionHeaderFromQB.FOB = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.FOB, 0).ToString.Replace("&quot;", """"))
                    If QBCreditMemoWrapper.SalesRepRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.SalesRepRefFullName = ""
                        mySalesTransactionHeaderFromQB.SalesRepRefListID = ""
                    Else
                        mySalesTransactionHeaderFromQB.SalesRepRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.SalesRepRef.FullName, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.SalesRepRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.SalesRepRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If
                    mySalesTransactionHeaderFromQB.Memo = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.Memo, 0).ToString.Replace("&quot;", """"))

                Catch ex As Exception
                    sLoc = " catch in  mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    pOutReason &= "Get " & pTranType & " Create header other general info area - TxnID=" & sTmpMsg.ToString & " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".  Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch ex2 As Exception
                        'Do nothing
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    ' Supply  address
                    sLoc = " in bill/ship address block"

                    ' When QuickBooks returns no bill address, all ten bill-to fields are set to
                    ' empty strings. The ship-to block below follows the same rule for its ten
                    ' fields.
                    If QBCreditMemoWrapper.BillAddress Is Nothing Then
                        mySalesTransactionHeaderFromQB.BillToAddr1 = ""
                        mySalesTransactionHeaderFromQB.BillToAddr2 = ""
                        mySalesTransactionHeaderFromQB.BillToAddr3 = ""
                        mySalesTransactionHeaderFromQB.BillToAddr4 = ""
                        mySalesTransactionHeaderFromQB.BillToAddr5 = ""
                        mySalesTransactionHeaderFromQB.BillToCity = ""
                        mySalesTransactionHeaderFromQB.BillToState = ""
                        mySalesTransactionHeaderFromQB.BillToPostalCode = ""
                        mySalesTransactionHeaderFromQB.BillToCountry = ""
                        mySalesTransactionHeaderFromQB.BillToNote = ""
                    Else
                        ' Address parts are decoded one by one, so an &quot; in a street line
                        ' becomes a literal double quote in BillToAddr1.
                        mySalesTransactionHeaderFromQB.BillToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToCity = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.City, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToState = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.State, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToCountry = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Country, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToNote = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.BillAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If

                    ' Supply ship to address
                    If QBCreditMemoWrapper.ShipAddress Is Nothing Then
                        mySalesTransactionHeaderFromQB.ShipToAddr1 = ""
                        mySalesTransactionHeaderFromQB.ShipToAddr2 = ""
                        mySalesTransactionHeaderFromQB.ShipToAddr3 = ""
                        mySalesTransactionHeaderFromQB.ShipToAddr4 = ""
                        mySalesTransactionHeaderFromQB.ShipToAddr5 = ""
                        mySalesTransactionHeaderFromQB.ShipToCity = ""
                        mySalesTransactionHeaderFromQB.ShipToState = ""
                        mySalesTransactionHeaderFromQB.ShipToPostalCode = ""
                        mySalesTransactionHeaderFromQB.ShipToCountry = ""
                        mySalesTransactionHeaderFromQB.ShipToNote = ""
                    Else
                        mySalesTransactionHeaderFromQB.ShipToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToCity = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.City, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToState = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.State, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToCountry = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Country, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToNote = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoWrapper.ShipAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If


                Catch ex As Exception
                    sLoc = " exception in bill/ship address block"
                    ' This uses the same reporting pattern as the other header sections, labelled
                    ' for the bill-to and ship-to area.
                    pOutReason &= "Get " & pTranType & " Create header bill to and ship to area - TxnID=" & sTmpMsg.ToString & " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch ex2 As Exception
                        'Do nothing
                    End Try

                    Throw New Exception(pOutReason)

                End Try

                If mySalesTransactionHeaderFromQB Is Nothing Then
                    If Common.RetB = eRetB.Canceled Then
                        GoTo NextQBCreditMemoWrapper
                    End If
                End If

                ' The header is added only after every header section has succeeded. Custom
                ' fields, linked transactions and lines are then tied to it through its TxnID.
                pSalesTransactionHeaderFromQBLO.Add(mySalesTransactionHeaderFromQB)

                'Load CreditMemo Custom Data
                If Not QBCreditMemoWrapper.DataExtRetList Is Nothing Then
                    ' Each DataExt entry on the memo becomes one header custom-field row, keyed by
                    ' the memo's TxnID and stamped with the header's timestamps.
                    If QBCreditMemoWrapper.DataExtRetList.Count > 0 Then

                        Dim iDExtInv As Int16 = 0
                        For iDExtInv = 0 To QBCreditMemoWrapper.DataExtRetList.Count - 1
                            Dim myDataExtRet As Interop.QBFC16.IDataExtRet = QBCreditMemoWrapper.DataExtRetList.GetAt(iDExtInv)

                            Dim mySalesTransactionHeaderCustomFieldFromQB As New RALRIREN.SalesTransactionHeaderCustomFieldFromQB
                            mySalesTransactionHeaderCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID = mySalesTransactionHeaderFromQB.TxnID
                            mySalesTransactionHeaderCustomFieldFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                            mySalesTransactionHeaderCustomFieldFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT

                            ' Name and type are stored as returned, without the entity decoding
                            ' applied to the header's text fields.
                            mySalesTransactionHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                            mySalesTransactionHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                            mySalesTransactionHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)

                            If Not mySalesTransactionHeaderCustomFieldFromQB Is Nothing Then
                                pSalesTransactionHeaderCustomFieldFromQBLO.Add(mySalesTransactionHeaderCustomFieldFromQB)
                                ' This runs only at Debug verbosity or above. The log line carries
                                ' the memo TxnID and the custom field's name and value.
                                If intLogVerbosity >= eLogVerbosity.Debug Then
                                    Dim logM As String = "add CreditMemocustomfield " & mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtValue.ToString
                                    fnDebug(logM, 5, False, True, False, False, False, False, 3000000)
                                End If
                            End If

                        Next iDExtInv

                    End If
                End If

                ' Linked transactions are collected only when the caller sets pGetLinked and
                ' QuickBooks returned a non-empty LinkedTxnList. The header's customer, TxnID,
                ' dates and numbers go to PopulateRALRIRENLinkedTransactionData with the shared
                ' output list and pOutReason.
                If pGetLinked AndAlso Not QBCreditMemoWrapper.LinkedTxnList Is Nothing AndAlso QBCreditMemoWrapper.LinkedTxnList.Count > 0 Then
                    'Load related/linked Transactions
                    PopulateRALRIRENLinkedTransactionData(pTranType, QBCreditMemoWrapper.LinkedTxnList, pSalesTransactionLinkedTransactionFromQBLO, mySalesTransactionHeaderFromQB.CreatedDT, mySalesTransactionHeaderFromQB.ModifiedDT, mySalesTransactionHeaderFromQB.CustomerListID, mySalesTransactionHeaderFromQB.TxnID, (mySalesTransactionHeaderFromQB.TxnDate), mySalesTransactionHeaderFromQB.RefNumber, mySalesTransactionHeaderFromQB.TxnNumber, pOutReason)
                End If


                'Load CreditMemo Line data
                ' Will be ORCreditMemoLine if includes Item or ItemGroup
                'Will be CreditMemoLine if includes one individual line item

                Dim inORCreditMemoLine As Integer
                ' Sequence example: for lines Item A, Group G with members g1 and g2, then Item B,
                ' A gets InvoiceLineSeqNo 1. G's header, g1, g2 and G's footer all get 2, with
                ' GroupDetailSeqNo 0, 1, 2 and 999. B gets 3.
                For inORCreditMemoLine = 0 To QBCreditMemoWrapper.ORCreditMemoLineRetList.Count - 1
                    'Load Data Into CreditMemo record Line wrapper
                    Dim QBORCreditMemoLineWrapper As Interop.QBFC16.IORCreditMemoLineRet = QBCreditMemoWrapper.ORCreditMemoLineRetList.GetAt(inORCreditMemoLine)
                    Dim QBCreditMemoLineWrapper As Interop.QBFC16.ICreditMemoLineRet

                    ' Only the group and single-line kinds are handled. A line of any other ortype
                    ' produces no rows and no sequence number.
                    If QBORCreditMemoLineWrapper.ortype = Interop.QBFC16.ENORCreditMemoLineRet.orcmlrCreditMemoLineGroupRet Then
                        'GroupLineWrapper
                        Dim QBCreditMemoLineGroupWrapper As Interop.QBFC16.ICreditMemoLineGroupRet = QBORCreditMemoLineWrapper.CreditMemoLineGroupRet

                        Dim mySalesTransactionLineFromQB As New RALRIREN.SalesTransactionLineFromQB

                        ' A group uses one top-level sequence number. Its members and its footer
                        ' reuse that number instead of taking their own.
                        lLineCount = lLineCount + 1
                        ' Member numbering restarts at each group, so the first member of every
                        ' group gets GroupDetailSeqNo 1.
                        lGroupLineCount = 0

                        ' The group header row carries the item group reference and the quantity
                        ' but no LineTotal. The group's total amount goes on the footer row
                        ' instead.
                        mySalesTransactionLineFromQB.LineType = "GroupHeader"
                        mySalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                        mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                        mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                        mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                        If QBCreditMemoLineGroupWrapper.ItemGroupRef IsNot Nothing Then
                            mySalesTransactionLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineGroupWrapper.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineGroupWrapper.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        mySalesTransactionLineFromQB.GroupDetailSeqNo = 0
                        Dim DETA As Decimal = New Decimal()
                        ' The group's quantity is recorded as QuantitySold on the header row only.
                        ' Members read their own quantities below.
                        DETA = QBGetDecimalVal(QBCreditMemoLineGroupWrapper.Quantity)
                        mySalesTransactionLineFromQB.QuantitySold = DETA
                        mySalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineGroupWrapper.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = lLineCount
                        mySalesTransactionLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineGroupWrapper.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        Try
                            ' CObj makes the Other1 and Other2 access late-bound, so it is
                            ' resolved at run time. Any failure here is swallowed and the fields
                            ' keep their defaults, without affecting the rest of the row.
                            mySalesTransactionLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(CObj(QBCreditMemoLineGroupWrapper).Other1, 0).ToString.Replace("&quot;", """")) '''' Mod10022013 New OtherN fields as of R13.
                            mySalesTransactionLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(CObj(QBCreditMemoLineGroupWrapper).Other2, 0).ToString.Replace("&quot;", """"))
                        Catch ex As Exception
                            'Do nothing.
                        End Try

                        ' The footer's line ID is the group's TxnLineID, trimmed, with -GF added.
                        ' A group line X1 gives a footer line X1-GF, so the footer does not share
                        ' the group header's line ID.
                        lBaseGF = mySalesTransactionLineFromQB.TxnLineID.Trim & "-GF"
                        lDescGF = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineGroupWrapper.Desc, 0).ToString.Replace("&quot;", """"))
                        ' The group's TotalAmount from QuickBooks is held for the footer's
                        ' LineTotal. It is not summed from the member lines.
                        lAmtGF = QBGetDecimalVal(QBCreditMemoLineGroupWrapper.TotalAmount)
                        lItemRefListID = mySalesTransactionLineFromQB.ItemRefListID
                        dtLineCreateDate = mySalesTransactionLineFromQB.CreatedDT
                        dtLineModifyDate = mySalesTransactionLineFromQB.ModifiedDT

                        ' The group header is added before its members, so the list order within a
                        ' group is header, members, footer.
                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                        'Load CreditMemo Line Custom Data
                        If Not QBCreditMemoLineGroupWrapper.DataExtRetList Is Nothing Then
                            ' Custom fields on the group itself are keyed by the memo TxnID
                            ' together with the group header's TxnLineID.
                            If QBCreditMemoLineGroupWrapper.DataExtRetList.Count > 0 Then

                                Dim iDExtLine As Int16 = 0
                                For iDExtLine = 0 To QBCreditMemoLineGroupWrapper.DataExtRetList.Count - 1
                                    Dim myDataExtRet As Interop.QBFC16.IDataExtRet = QBCreditMemoLineGroupWrapper.DataExtRetList.GetAt(iDExtLine)

                                    Dim mySalesTransactionLineCustomFieldFromQB As New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                    mySalesTransactionLineCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId

                                    mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                    mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                    mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                    mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT

                                    mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                    mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                    mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)

                                    If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                        pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                        If intLogVerbosity >= eLogVerbosity.Debug Then
                                            Dim logM As String = "add CreditMemolinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString
                                            fnDebug(logM, 5, False, True, False, False, False, False, 3000000)
                                        End If
                                    End If

                                Next iDExtLine

                            End If
                        End If

                        Dim inCreditMemoLineItem As Integer
                        ' A group with no member list still produces its header and footer rows,
                        ' with nothing between them.
                        If QBCreditMemoLineGroupWrapper.CreditMemoLineRetList Is Nothing Then

                        Else
                            For inCreditMemoLineItem = 0 To QBCreditMemoLineGroupWrapper.CreditMemoLineRetList.Count - 1
                                'Load Data Into CreditMemo record Line wrapper
                                QBCreditMemoLineWrapper = QBCreditMemoLineGroupWrapper.CreditMemoLineRetList.GetAt(inCreditMemoLineItem)
                                Dim mySalesTransactionLineFromIQB As New RALRIREN.SalesTransactionLineFromQB
                                ' Members are numbered 1, 2, 3 within the group, in the order
                                ' QuickBooks returned them.
                                lGroupLineCount = lGroupLineCount + 1

                                mySalesTransactionLineFromIQB.LineType = "GroupItem"
                                mySalesTransactionLineFromIQB.GroupDetailSeqNo = lGroupLineCount
                                mySalesTransactionLineFromIQB.CompanyID = MelvotorITSync.MyCompanyId
                                mySalesTransactionLineFromIQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                mySalesTransactionLineFromIQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                mySalesTransactionLineFromIQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                                If QBCreditMemoLineWrapper.ItemRef IsNot Nothing Then
                                    mySalesTransactionLineFromIQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                    mySalesTransactionLineFromIQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                                End If
                                ' PrintItemsInGroup is read from the enclosing group, so every
                                ' member of a group carries the same flag.
                                mySalesTransactionLineFromIQB.PrintItemsInGroup = QBCreditMemoLineGroupWrapper.IsPrintItemsInGroup.GetValue
                                mySalesTransactionLineFromIQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Desc, 0).ToString.Replace("&quot;", """"))
                                mySalesTransactionLineFromIQB.LineTotal = QBGetDecimalVal(QBCreditMemoLineWrapper.Amount)
                                mySalesTransactionLineFromIQB.QuantitySold = QBGetDecimalVal(QBCreditMemoLineWrapper.Quantity)
                                ' Rate and RatePercent are both read whenever ORRate exists. When
                                ' it is absent, neither field is set.
                                If QBCreditMemoLineWrapper.ORRate IsNot Nothing Then
                                    mySalesTransactionLineFromIQB.Rate = QBGetDecimalVal(QBCreditMemoLineWrapper.ORRate.Rate)
                                    mySalesTransactionLineFromIQB.RatePercent = QBGetDecimalVal(QBCreditMemoLineWrapper.ORRate.RatePercent)
                                End If

                                If QBCreditMemoLineWrapper.UnitOfMeasure IsNot Nothing Then
                                    mySalesTransactionLineFromIQB.UOM = QBGetStringVal(QBCreditMemoLineWrapper.UnitOfMeasure, 0)
                                End If

                                If QBCreditMemoLineWrapper.OverrideUOMSetRef IsNot Nothing Then
                                    mySalesTransactionLineFromIQB.UOMSetFullName = QBGetStringVal(QBCreditMemoLineWrapper.OverrideUOMSetRef.FullName, 0)
                                    mySalesTransactionLineFromIQB.UOMSetListID = QBGetStringVal(QBCreditMemoLineWrapper.OverrideUOMSetRef.ListID, 0)
                                End If
                                ' A member shares its group's top-level sequence number. It is
                                ' told apart by GroupDetailSeqNo.
                                mySalesTransactionLineFromIQB.InvoiceLineSeqNo = lLineCount
                                mySalesTransactionLineFromIQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.TxnLineID, 0).ToString.Replace("&quot;", """"))
                                Try
                                    mySalesTransactionLineFromIQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Other1, 0).ToString.Replace("&quot;", """"))
                                    mySalesTransactionLineFromIQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Other2, 0).ToString.Replace("&quot;", """"))
                                Catch ex As Exception
                                    'Do nothing.
                                End Try

                                ' Each member row is added before its own custom fields are read,
                                ' so a custom-field error would still leave the row in the list.
                                pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromIQB)

                                'Load CreditMemo Line Custom Data
                                If Not QBCreditMemoLineWrapper.DataExtRetList Is Nothing Then
                                    ' A member's custom fields are keyed by the memo TxnID and the
                                    ' member's own TxnLineID, not by the group's.
                                    If QBCreditMemoLineWrapper.DataExtRetList.Count > 0 Then

                                        Dim iDExtLine2 As Int16 = 0
                                        For iDExtLine2 = 0 To QBCreditMemoLineWrapper.DataExtRetList.Count - 1
                                            Dim myDataExtRet As Interop.QBFC16.IDataExtRet = QBCreditMemoLineWrapper.DataExtRetList.GetAt(iDExtLine2)

                                            Dim mySalesTransactionLineCustomFieldFromIQB As New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                            mySalesTransactionLineCustomFieldFromIQB.CompanyID = MelvotorITSync.MyCompanyId

                                            mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromIQB.TxnHeaderID
                                            mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromIQB.TxnLineID
                                            mySalesTransactionLineCustomFieldFromIQB.CreatedDT = mySalesTransactionLineFromIQB.CreatedDT
                                            mySalesTransactionLineCustomFieldFromIQB.ModifiedDT = mySalesTransactionLineFromIQB.ModifiedDT

                                            mySalesTransactionLineCustomFieldFromIQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                            mySalesTransactionLineCustomFieldFromIQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                            mySalesTransactionLineCustomFieldFromIQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)

                                            If Not mySalesTransactionLineCustomFieldFromIQB Is Nothing Then
                                                pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromIQB)
                                                If intLogVerbosity >= eLogVerbosity.Debug Then
                                                    Dim logM As String = "add CreditMemolinecustomfield " & mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromIQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromIQB.DataExtValue.ToString
                                                    fnDebug(logM, 5, False, True, False, False, False, False, 3000000)
                                                End If
                                            End If

                                        Next iDExtLine2

                                    End If
                                End If
                            Next inCreditMemoLineItem
                        End If

                        sLoc = "create group footer"

                        ' The footer is a new row built only from the values captured at the group
                        ' header. QuickBooks returns no footer line of its own.
                        mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                        mySalesTransactionLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                        mySalesTransactionLineFromQB.LineType = "GroupFooter"
                        ' A GroupDetailSeqNo of 999 sits above the member numbers 1 to n. Within
                        ' the shared InvoiceLineSeqNo, the footer therefore numbers after any
                        ' group of fewer than 999 members.
                        mySalesTransactionLineFromQB.GroupDetailSeqNo = 999
                        mySalesTransactionLineFromQB.TxnHeaderID = QBGetStringVal(QBCreditMemoWrapper.TxnID, 0)
                        mySalesTransactionLineFromQB.TxnLineID = lBaseGF
                        mySalesTransactionLineFromQB.Description = lDescGF
                        ' With a group TotalAmount of 250.00, the footer's LineTotal is 250.00,
                        ' whatever the member amounts add up to.
                        mySalesTransactionLineFromQB.LineTotal = lAmtGF
                        mySalesTransactionLineFromQB.CreatedDT = dtLineCreateDate
                        mySalesTransactionLineFromQB.ModifiedDT = dtLineModifyDate
                        ' lLineCount still holds the number taken at the group header, because
                        ' members do not increment it.
                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = lLineCount

                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                    ElseIf QBORCreditMemoLineWrapper.ortype = Interop.QBFC16.ENORCreditMemoLineRet.orcmlrCreditMemoLineRet Then
                        ' A single line outside a group is turned into one Item row. It takes the
                        ' next top-level sequence number and leaves GroupDetailSeqNo unset.
                        QBCreditMemoLineWrapper = QBORCreditMemoLineWrapper.CreditMemoLineRet
                        'This is for CreditMemo Line - item only CreditMemo.
                        Dim mySalesTransactionLineFromIQB As New RALRIREN.SalesTransactionLineFromQB
                        lLineCount = lLineCount + 1

                        ' Item rows read the same fields as group members except
                        ' PrintItemsInGroup, which only makes sense inside a group.
                        mySalesTransactionLineFromIQB.LineType = "Item"
                        mySalesTransactionLineFromIQB.CompanyID = MelvotorITSync.MyCompanyId
                        mySalesTransactionLineFromIQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                        mySalesTransactionLineFromIQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                        mySalesTransactionLineFromIQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                        If QBCreditMemoLineWrapper.ItemRef IsNot Nothing Then
                            mySalesTransactionLineFromIQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromIQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        mySalesTransactionLineFromIQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Desc, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionLineFromIQB.LineTotal = QBGetDecimalVal(QBCreditMemoLineWrapper.Amount)
                        mySalesTransactionLineFromIQB.QuantitySold = QBGetDecimalVal(QBCreditMemoLineWrapper.Quantity)
                        If QBCreditMemoLineWrapper.ORRate IsNot Nothing Then
                            mySalesTransactionLineFromIQB.Rate = QBGetDecimalVal(QBCreditMemoLineWrapper.ORRate.Rate)
                            mySalesTransactionLineFromIQB.RatePercent = QBGetDecimalVal(QBCreditMemoLineWrapper.ORRate.RatePercent)
                        End If


                        If QBCreditMemoLineWrapper.UnitOfMeasure IsNot Nothing Then
                            mySalesTransactionLineFromIQB.UOM = QBGetStringVal(QBCreditMemoLineWrapper.UnitOfMeasure, 0)
                        End If

                        If QBCreditMemoLineWrapper.OverrideUOMSetRef IsNot Nothing Then
                            mySalesTransactionLineFromIQB.UOMSetFullName = QBGetStringVal(QBCreditMemoLineWrapper.OverrideUOMSetRef.FullName, 0)
                            mySalesTransactionLineFromIQB.UOMSetListID = QBGetStringVal(QBCreditMemoLineWrapper.OverrideUOMSetRef.ListID, 0)
                        End If
                        mySalesTransactionLineFromIQB.InvoiceLineSeqNo = lLineCount
                        mySalesTransactionLineFromIQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        ' Other1 and Other2 are read in their own Try, so a failure leaves these
                        ' two fields at their defaults without stopping the line or the memo.
                        Try
                            mySalesTransactionLineFromIQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Other1, 0).ToString.Replace("&quot;", """")) '''' Mod10022013 New OtherN fields as of R13.
                            mySalesTransactionLineFromIQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(QBCreditMemoLineWrapper.Other2, 0).ToString.Replace("&quot;", """"))
                        Catch ex As Exception
                            'Do nothing.
                        End Try


                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromIQB)

                        'Load CreditMemo Line Custom Data
                        If Not QBCreditMemoLineWrapper.DataExtRetList Is Nothing Then
                            ' Custom fields on a plain line are keyed by the memo TxnID and that
                            ' line's TxnLineID, the same way as for group members.
                            If QBCreditMemoLineWrapper.DataExtRetList.Count > 0 Then

                                Dim iDExtLine2 As Int16 = 0
                                For iDExtLine2 = 0 To QBCreditMemoLineWrapper.DataExtRetList.Count - 1
                                    Dim myDataExtRet As Interop.QBFC16.IDataExtRet = QBCreditMemoLineWrapper.DataExtRetList.GetAt(iDExtLine2)

                                    Dim mySalesTransactionLineCustomFieldFromIQB As New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                    mySalesTransactionLineCustomFieldFromIQB.CompanyID = MelvotorITSync.MyCompanyId

                                    mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromIQB.TxnHeaderID
                                    mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromIQB.TxnLineID
                                    mySalesTransactionLineCustomFieldFromIQB.CreatedDT = mySalesTransactionLineFromIQB.CreatedDT
                                    mySalesTransactionLineCustomFieldFromIQB.ModifiedDT = mySalesTransactionLineFromIQB.ModifiedDT

                                    mySalesTransactionLineCustomFieldFromIQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                    mySalesTransactionLineCustomFieldFromIQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                    mySalesTransactionLineCustomFieldFromIQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)

                                    If Not mySalesTransactionLineCustomFieldFromIQB Is Nothing Then
                                        pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromIQB)
                                        If intLogVerbosity >= eLogVerbosity.Debug Then
                                            Dim logM As String = "add CreditMemolinecustomfield " & mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromIQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromIQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromIQB.DataExtValue.ToString
                                            fnDebug(logM, 5, False, True, False, False, False, False, 3000000)
                                        End If
                                    End If

                                Next iDExtLine2

                            End If
                        End If
                    End If
                Next inORCreditMemoLine

                ' These outputs are overwritten for each memo that is fully processed. After the
                ' loop they hold the last such memo's EditSequence and TxnID.
                pOutEditSequence = QBCreditMemoWrapper.EditSequence.GetValue
                pOutListID = QBCreditMemoWrapper.TxnID.GetValue

                ' success is set per memo, and the test after the loop reads whatever value was
                ' set last.
                pOutReason = "success"
                ' DoEvents lets the interface process pending messages between memos. This is how
                ' a stop request can set MelvotorITSync.bStop while the loop runs.
                System.Windows.Forms.Application.DoEvents()

                ' Cancellation is checked only between memos, so a memo being processed is always
                ' finished first. The records already added stay in the output lists.
                If MelvotorITSync.bStop Then
                    functionReturnValue = False
                    Common.RetB = eRetB.Canceled
                    pOutReason = "Populate CreditMemos: User canceled sync"
                    ' Leaving the Try with GoTo still runs the Finally block, so the cancel is
                    ' logged before the function returns False.
                    GoTo ExitFunction
                End If
NextQBCreditMemoWrapper:
            Next inCreditMemo

            ' The result depends on pOutReason after the last memo. If every memo was skipped for
            ' lacking a line list, it still holds whatever the caller passed in, and the function
            ' returns False unless that text was success.
            functionReturnValue = (pOutReason.ToLower = "success")
            ' On success the reason is cleared, so callers see an empty pOutReason together with
            ' True.
            pOutReason = ""

            If Not functionReturnValue Then
                pOutReason = "Populating RALRIREN CreditMemo info from QB data failed " & ltmpStr
            End If
        Catch ex As Exception
            ' The outer Catch receives both the rethrown section errors and any other failure,
            ' such as Add on a list that is Nothing. Text already in pOutReason is placed after
            ' the prefix, and the exception details are appended again.
            pOutReason = "Populate RALRIREN CreditMemo Info Err=" & functionReturnValue & " " & pOutReason
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex2 As Exception
                'Do nothing.
            End Try

            ' Returning inside Catch still runs the Finally block before control leaves the
            ' function.
            Return False
        Finally
            ' The Finally block runs on every exit from the Try: the empty-list exit, normal
            ' completion, cancellation and errors. It logs the current result and reason at the
            ' same debug level as the custom-field messages.
            Dim logM As String = "Populate CreditMemos Exit " & functionReturnValue & " " & pOutReason & ltmpStr

            fnDebug(logM, 5, False, True, False, False, False, False, 3000000)

            ' An INFO entry goes to the error log on every call, whatever the outcome.
            Call ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate CreditMemos " & ltmpStr, False, "", "", "", "", "", "", "Added")
        End Try
ExitFunction:
        ' Both the normal path and the cancel GoTo return through here. The error path returns
        ' False directly from the Catch instead.
        Return functionReturnValue
    End Function
#End Region

End Module
End Namespace
