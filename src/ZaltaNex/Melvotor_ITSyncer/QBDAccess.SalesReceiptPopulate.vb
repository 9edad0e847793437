' Converts a batch of QB sales receipt results into RALRIREN staging records: one header per
' receipt, header custom fields, flattened detail lines and line custom fields, all appended to
' lists the caller owns. Each receipt is read in sections, each in its own Try that adds the
' failing area to the reason text and rethrows, so one bad receipt ends the batch through the
' outer handler. Group lines become a GroupHeader row, one GroupItem row per member and a
' GroupFooter row. Between receipts the UI is pumped so the shared bStop flag can cancel the run.
' Option Strict Off permits the late-bound Other1/Other2 reads.
Option Strict Off
Option Explicit On
Imports System.Web

Imports ZaltaNex.RALRIREN
Imports ZaltaNex.Melvotor_ITSyncer


Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess
#Region "Populate RALRIREN Info from QB data"
    ''' <summary>
    ''' Returns a boxed Boolean. It is True when the batch finished and the last completed receipt
    ''' set pOutReason to "success", or when the batch is empty; it is False on cancel or on any
    ''' exception. The five lists are ByRef but only appended to, so they must already exist, and
    ''' records added before a failure or cancel stay in them. On success pOutReason ends empty.
    ''' pOutListID and pOutEditSequence are overwritten per receipt, so they end with the TxnID and
    ''' EditSequence of the last receipt completed.
    ''' </summary>
    Private Function PopulateRALRIRENSalesReceiptData(ByVal pTranType As String,
                                          ByVal pSalesReceiptRetList As Interop.QBFC16.ISalesReceiptRetList,
                                          ByRef pSalesTransactionHeaderFromQBLO As List(Of SalesTransactionHeaderFromQB),
                                          ByRef pSalesTransactionHeaderCustomFieldFromQBLO As List(Of SalesTransactionHeaderCustomFieldFromQB),
                                          ByRef pSalesTransactionLineFromQBLO As List(Of SalesTransactionLineFromQB),
                                          ByRef pSalesTransactionLineCustomFieldFromQBLO As List(Of SalesTransactionLineCustomFieldFromQB),
                                          ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of SalesTransactionLinkedTransactionFromQB),
                                          Optional ByRef pOutReason As String = "",
                                          Optional ByRef pOutListID As String = "",
                                          Optional ByRef pOutEditSequence As String = "") As Object
        Dim strErrmsg As String = ""
        ' Starts True so that an empty batch, which leaves before any work is done, is reported as
        ' success.
        Dim bSuccessful As Boolean = True
        ' Counts top-level lines within the current receipt. A group's header, members and footer
        ' all share one value, so they carry the same InvoiceLineSeqNo.
        Dim intInvoiceLineSeqNo As Integer = 0
        ' Position of a member inside the current group. Each group header restarts it at 0, so
        ' members are numbered from 1.
        Dim intGroupDetailLineSeqNo As Integer = 0
        Dim strErrStep As String = ""
        ' Holds the current receipt's TxnID so that the section error messages can name the
        ' receipt that failed.
        Dim strLineTxnLineIDBase As String = ""
        Dim strItemListID As String = ""
        Dim strLineTxnLineID As String = ""
        Dim strItemDesc As String = ""
        ' These values capture the group header's dates, description and total before the member
        ' loop reuses the line variable, so the group footer can copy them afterwards.
        Dim datSimpleCreatedDT As DateTime
        Dim datSimpleModifiedDT As DateTime
        Dim decSimpleTotalAmount As Decimal = 0
        Dim strSimpleException As String

        ' One outer Try covers the whole batch. Exit Try is used for the empty-batch and cancel
        ' cases, so both skip the success check but still reach Finally.
        Try
            '   must be a batch being processed
            If pSalesReceiptRetList Is Nothing OrElse pSalesReceiptRetList.Count < 1 Then
                ' An empty or missing batch is not an error. Exit Try skips the success check
                ' below, so the function returns True and leaves this text in pOutReason.
                pOutReason = "no SalesReceipts"
                Exit Try
            End If
            ' Receipts are handled in the order the response list holds them, and GetAt is
            ' zero-based.
            For inti = 0 To pSalesReceiptRetList.Count - 1
                Dim rs As Interop.QBFC16.ISalesReceiptRet = pSalesReceiptRetList.GetAt(inti)

                ' A receipt with no line list is skipped entirely: no header, no custom fields and
                ' no change to the out parameters. If every receipt is skipped, pOutReason keeps
                ' the caller's value, so the check after the loop gives False unless that value
                ' was already "success".
                If rs.ORSalesReceiptLineRetList Is Nothing Then
                    Continue For
                End If

                ' Line numbering restarts for every receipt.
                intInvoiceLineSeqNo = 0

                '   header records

                Dim mySalesTransactionHeaderFromQB As New RALRIREN.SalesTransactionHeaderFromQB

                ' Identity and date fields are read first. A failure here, such as a missing
                ' TimeCreated, aborts the whole batch through the rethrow below.
                Try
                    mySalesTransactionHeaderFromQB.TxnType = pTranType

                    ' Strings are cleaned the same way throughout: &quot; is replaced by a double
                    ' quote, then HtmlDecode resolves the remaining entities. For example, A &amp;
                    ' B &quot;x&quot; becomes A & B "x".
                    mySalesTransactionHeaderFromQB.TxnID = HttpUtility.HtmlDecode(QBGetStringVal(rs.TxnID, 0).ToString.Replace("&quot;", """"))
                    ' Copied out of the header object so the error texts in later sections can
                    ' still report the TxnID.
                    strLineTxnLineIDBase = mySalesTransactionHeaderFromQB.TxnID

                    mySalesTransactionHeaderFromQB.CompanyID = MyCompanyId
                    mySalesTransactionHeaderFromQB.CreatedDT = Convert.ToDateTime(rs.TimeCreated.GetValue)
                    mySalesTransactionHeaderFromQB.ModifiedDT = Convert.ToDateTime(rs.TimeModified.GetValue)
                    ' A receipt without a customer reference gets an empty CustomerListID rather
                    ' than Nothing.
                    If Not rs.CustomerRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.CustomerListID = HttpUtility.HtmlDecode(QBGetStringVal(rs.CustomerRef.ListID, 0).ToString.Replace("&quot;", """"))
                    Else
                        mySalesTransactionHeaderFromQB.CustomerListID = ""
                    End If
                    mySalesTransactionHeaderFromQB.TxnDate = Convert.ToDateTime(rs.TxnDate.GetValue)
                    mySalesTransactionHeaderFromQB.TxnNumber = HttpUtility.HtmlDecode(QBGetStringVal(rs.TxnNumber, 0).ToString.Replace("&quot;", """"))
                    mySalesTransactionHeaderFromQB.RefNumber = HttpUtility.HtmlDecode(QBGetStringVal(rs.RefNumber, 0).ToString.Replace("&quot;", """"))
                Catch ex As Exception
                    strErrStep = " Exception creating general header info"
                    ' VB fills Err.Number and Err.Description from the caught exception. The extra
                    ' details are appended inside their own Try so that building the message
                    ' cannot hide the original failure.
                    pOutReason &= "Get " & pTranType & " Create header general area" &
                    " - TxnID=" & strLineTxnLineIDBase.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch exInner As Exception
                    End Try
                    ' The new exception carries the accumulated reason as its message. The outer
                    ' handler therefore shows this text twice: once through pOutReason and once
                    ' through ex.Message.
                    Throw New Exception(pOutReason)
                End Try

                Try
                    ' Applied and remaining amounts are always zero here. The total is rebuilt
                    ' from its parts, so SubTotal 100.00 plus SalesTaxTotal 8.25 gives TotalAmount
                    ' 108.25.
                    mySalesTransactionHeaderFromQB.AppliedAmount = 0
                    mySalesTransactionHeaderFromQB.BalanceRemaining = 0
                    mySalesTransactionHeaderFromQB.SubTotal = QBGetDecimalVal(rs.Subtotal)
                    mySalesTransactionHeaderFromQB.SalesTaxTotal = QBGetDecimalVal(rs.SalesTaxTotal)
                    mySalesTransactionHeaderFromQB.TotalAmount = mySalesTransactionHeaderFromQB.SalesTaxTotal +
                                                             mySalesTransactionHeaderFromQB.SubTotal
                Catch ex As Exception
                    strErrStep = " exception in  mySalesTransactionHeaderFromQB.AppliedAmount = 0 "
                    pOutReason &= "Error when Initializing header financials area" &
                    " - TxnID=" & strLineTxnLineIDBase.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch exInner As Exception
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    ' Type-specific fields are set only when pTranType is exactly "SalesReceipt",
                    ' compared case-sensitively. For any other value these header fields keep the
                    ' defaults of the new object.
                    If mySalesTransactionHeaderFromQB.TxnType = "SalesReceipt" Then
                        ' strErrStep is updated before each read in this block to mark the current
                        ' step.
                        strErrStep = " SalesReceipt ShipDate"
                        ' An empty ShipDate value becomes Nothing instead of reaching
                        ' Convert.ToDateTime. When rs.ShipDate itself is Nothing, the property is
                        ' left unassigned.
                        If Not rs.ShipDate Is Nothing Then
                            mySalesTransactionHeaderFromQB.ShipDate =
                                If(rs.ShipDate.GetValue.ToString = "",
                                                    CType(Nothing, DateTime?),
                                                    Convert.ToDateTime(rs.ShipDate.GetValue.ToString))
                        End If
                        ' The terms fields, IsFinanceCharge and PONumber are not read from the
                        ' receipt. They get fixed empty or False values, so every SalesReceipt
                        ' header has them filled.
                        mySalesTransactionHeaderFromQB.TermsRefFullName = ""
                        mySalesTransactionHeaderFromQB.TermsRefListID = ""

                        strErrStep = " SalesReceipt IsPending"
                        ' IsPending is False when the receipt does not carry it.
                        mySalesTransactionHeaderFromQB.IsPending = If(rs.IsPending Is Nothing, False, Convert.ToBoolean(rs.IsPending.GetValue))

                        strErrStep = " SalesReceipt ShipMethodRef"
                        ' A missing reference is stored as empty strings for both name and ListID,
                        ' not as Nothing. The customer message and sales rep below follow the same
                        ' pattern.
                        If rs.ShipMethodRef Is Nothing Then
                            mySalesTransactionHeaderFromQB.ShipMethodRefFullName = ""
                            mySalesTransactionHeaderFromQB.ShipMethodRefListID = ""
                        Else
                            mySalesTransactionHeaderFromQB.ShipMethodRefFullName =
                                HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipMethodRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionHeaderFromQB.ShipMethodRefListID =
                                HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipMethodRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If

                        strErrStep = " SalesReceipt IsFinanceCharge"
                        mySalesTransactionHeaderFromQB.IsFinanceCharge = False
                        mySalesTransactionHeaderFromQB.FOB = HttpUtility.HtmlDecode(QBGetStringVal(rs.FOB, 0).ToString.Replace("&quot;", """"))

                        mySalesTransactionHeaderFromQB.PONumber = ""

                    End If
                Catch ex As Exception
                    strErrStep = " Exception " & strErrStep
                    pOutReason &= "Get " & pTranType & " - Create header type specific info" &
                    " - TxnID=" & strLineTxnLineIDBase.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch exInner As Exception
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    strErrStep = " next line is mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    If rs.CustomerMsgRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.CustomerMessageFullName = ""
                    Else
                        mySalesTransactionHeaderFromQB.CustomerMessageFullName =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.CustomerMsgRef.FullName, 0).ToString.Replace("&quot;", """"))
                    End If

                    ' Status is always "Active"; nothing on the receipt is consulted for it.
                    mySalesTransactionHeaderFromQB.Status = "Active"

                    If rs.SalesRepRef Is Nothing Then
                        mySalesTransactionHeaderFromQB.SalesRepRefFullName = ""
                        mySalesTransactionHeaderFromQB.SalesRepRefListID = ""
                    Else
                        mySalesTransactionHeaderFromQB.SalesRepRefFullName =
                             HttpUtility.HtmlDecode(QBGetStringVal(rs.SalesRepRef.FullName, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.SalesRepRefListID =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.SalesRepRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If

                    mySalesTransactionHeaderFromQB.Memo = HttpUtility.HtmlDecode(QBGetStringVal(rs.Memo, 0).ToString.Replace("&quot;", """"))

                Catch ex As Exception
                    strErrStep = " catch in  mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    pOutReason &= "Get " & pTranType & " Create header other general info area" &
                    " - TxnID=" & strLineTxnLineIDBase.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".  Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch exInner As Exception
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    strErrStep = " in bill/ship address block"
                    ' Each address is all or nothing. A missing BillAddress or ShipAddress blanks
                    ' all ten of its fields; otherwise each part is decoded separately.
                    If rs.BillAddress Is Nothing Then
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
                        mySalesTransactionHeaderFromQB.BillToAddr1 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr2 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr3 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr4 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToAddr5 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToCity =
                             HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.City, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToState =
                             HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.State, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToPostalCode =
                             HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToCountry =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Country, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.BillToNote =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.BillAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If

                    If rs.ShipAddress Is Nothing Then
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
                        mySalesTransactionHeaderFromQB.ShipToAddr1 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr2 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr3 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr4 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToAddr5 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToCity =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.City, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToState =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.State, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToPostalCode =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToCountry =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Country, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionHeaderFromQB.ShipToNote =
                            HttpUtility.HtmlDecode(QBGetStringVal(rs.ShipAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If

                Catch ex As Exception
                    strErrStep = " exception in bill/ship address block"
                    pOutReason &= "Get " & pTranType & " Create header bill to and ship to area" &
                    " - TxnID=" & strLineTxnLineIDBase.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                    Catch exInner As Exception
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                If mySalesTransactionHeaderFromQB Is Nothing AndAlso
                   RetB = eRetB.Canceled Then
                    Continue For
                End If

                ' The header is added before its custom fields and lines. If something fails later
                ' in this receipt, the header stays in the list without its lines.
                pSalesTransactionHeaderFromQBLO.Add(mySalesTransactionHeaderFromQB)

                ' Each data extension becomes one custom field row. It is keyed by the header
                ' TxnID and stamped with the header's created and modified times.
                If Not rs.DataExtRetList Is Nothing AndAlso
                   rs.DataExtRetList.Count > 0 Then
                    Dim x As Int16 = 0
                    Dim datext As Interop.QBFC16.IDataExtRet
                    Dim mySalesTransactionHeaderCustomFieldFromQB As RALRIREN.SalesTransactionHeaderCustomFieldFromQB
                    For x = 0 To rs.DataExtRetList.Count - 1
                        datext = rs.DataExtRetList.GetAt(x)

                        mySalesTransactionHeaderCustomFieldFromQB = New RALRIREN.SalesTransactionHeaderCustomFieldFromQB
                        mySalesTransactionHeaderCustomFieldFromQB.CompanyID = MyCompanyId
                        mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID = mySalesTransactionHeaderFromQB.TxnID
                        mySalesTransactionHeaderCustomFieldFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                        mySalesTransactionHeaderCustomFieldFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                        mySalesTransactionHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(datext.DataExtName, 0)
                        mySalesTransactionHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(datext.DataExtValue, 200)
                        mySalesTransactionHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(datext.DataExtType, 0)
                        If Not mySalesTransactionHeaderCustomFieldFromQB Is Nothing Then
                            pSalesTransactionHeaderCustomFieldFromQBLO.Add(mySalesTransactionHeaderCustomFieldFromQB)
                            ' One log entry is written per custom field, and only at Debug
                            ' verbosity or above.
                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                strSimpleException = "add SalesReceiptcustomfield " & mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtValue.ToString
                                fnDebug(strSimpleException, 5, False, True, False, False, False, False, 3000000)
                            End If
                        End If
                    Next
                End If

                '   detail lines

                For LineIndex = 0 To rs.ORSalesReceiptLineRetList.Count - 1
                    ' Each top-level entry is either a group or a plain line, told apart by
                    ' ortype. An entry with any other ortype adds no rows.
                    Dim rLine As Interop.QBFC16.IORSalesReceiptLineRet
                    rLine = rs.ORSalesReceiptLineRetList.GetAt(LineIndex)

                    ' Flattening example: a receipt with an item, a two-member group and another
                    ' item yields Item (seq 1), GroupHeader (seq 2, detail 0), GroupItem (seq 2,
                    ' detail 1), GroupItem (seq 2, detail 2), GroupFooter (seq 2, detail 999),
                    ' then Item (seq 3).
                    If rLine.ortype = Interop.QBFC16.ENORSalesReceiptLineRet.orsrlrSalesReceiptLineGroupRet Then
                        Dim rg As Interop.QBFC16.ISalesReceiptLineGroupRet
                        rg = rLine.SalesReceiptLineGroupRet
                        Dim mySalesTransactionLineFromQB As RALRIREN.SalesTransactionLineFromQB
                        mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB

                        ' The group takes the next line number and restarts member numbering.
                        intInvoiceLineSeqNo = intInvoiceLineSeqNo + 1
                        intGroupDetailLineSeqNo = 0
                        mySalesTransactionLineFromQB.LineType = "GroupHeader"
                        mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                        mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                        mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                        mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                        ' A group without an item reference leaves ItemRefFullName and
                        ' ItemRefListID unset, unlike header references, which are blanked.
                        If Not rg.ItemGroupRef Is Nothing Then
                            mySalesTransactionLineFromQB.ItemRefFullName =
                                HttpUtility.HtmlDecode(QBGetStringVal(rg.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromQB.ItemRefListID =
                                HttpUtility.HtmlDecode(QBGetStringVal(rg.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        ' Detail number 0 places the header before its members (1 to n) and its
                        ' footer (999) when rows are ordered by GroupDetailSeqNo.
                        mySalesTransactionLineFromQB.GroupDetailSeqNo = 0

                        Dim decQBQuantity As Decimal = 0
                        ' The group header row records the group quantity but no line total. The
                        ' group total is kept for the footer instead.
                        decQBQuantity = QBGetDecimalVal(rg.Quantity)
                        mySalesTransactionLineFromQB.QuantitySold = decQBQuantity

                        mySalesTransactionLineFromQB.TxnLineID =
                            HttpUtility.HtmlDecode(QBGetStringVal(rg.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = intInvoiceLineSeqNo
                        mySalesTransactionLineFromQB.TxnLineID =
                            HttpUtility.HtmlDecode(QBGetStringVal(rg.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        ' These fields are read late-bound through CObj, which relies on Option
                        ' Strict Off. Any failure is swallowed, so Other1 and Other2 simply stay
                        ' unset.
                        Try
                            mySalesTransactionLineFromQB.Other1 =
                            HttpUtility.HtmlDecode(QBGetStringVal(CObj(rg).Other1, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromQB.Other2 =
                                HttpUtility.HtmlDecode(QBGetStringVal(CObj(rg).Other2, 0).ToString.Replace("&quot;", """"))
                        Catch ex As Exception
                        End Try

                        ' The footer's TxnLineID is the group's trimmed TxnLineID plus "-GF". For
                        ' example, " 1A-1 " becomes "1A-1-GF", which keeps it distinct from the
                        ' header row that uses the bare ID.
                        strLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID.Trim & "-GF"
                        strItemDesc = HttpUtility.HtmlDecode(QBGetStringVal(rg.Desc, 0).ToString.Replace("&quot;", """"))
                        decSimpleTotalAmount = QBGetDecimalVal(rg.TotalAmount)
                        strItemListID = mySalesTransactionLineFromQB.ItemRefListID
                        datSimpleCreatedDT = mySalesTransactionLineFromQB.CreatedDT
                        datSimpleModifiedDT = mySalesTransactionLineFromQB.ModifiedDT
                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                        ' Group-level custom fields attach to the group header row through the
                        ' header TxnID and the group's TxnLineID.
                        If Not rg.DataExtRetList Is Nothing AndAlso
                           rg.DataExtRetList.Count > 0 Then
                            Dim x As Int16 = 0
                            Dim datext As Interop.QBFC16.IDataExtRet
                            Dim mySalesTransactionLineCustomFieldFromQB As RALRIREN.SalesTransactionLineCustomFieldFromQB
                            For x = 0 To rg.DataExtRetList.Count - 1
                                datext = rg.DataExtRetList.GetAt(x)
                                mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT
                                mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(datext.DataExtName, 0)
                                mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(datext.DataExtValue, 200)
                                mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(datext.DataExtType, 0)
                                If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                    pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                        strSimpleException = "add SalesReceiptlinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString
                                        fnDebug(strSimpleException, 5, False, True, False, False, False, False, 3000000)
                                    End If
                                End If
                            Next
                        End If

                        ' A group with no member list still gets its header and footer rows.
                        If Not rg.SalesReceiptLineRetList Is Nothing Then


                            For LineSubIndex = 0 To rg.SalesReceiptLineRetList.Count - 1

                                Dim rlineg As Interop.QBFC16.ISalesReceiptLineRet
                                rlineg = rg.SalesReceiptLineRetList.GetAt(LineSubIndex)

                                ' The same variable is reused for each member, which is why the
                                ' group's description, total and dates were saved beforehand.
                                mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB

                                ' Members share the group's InvoiceLineSeqNo and are numbered 1,
                                ' 2, 3 and so on within it.
                                intGroupDetailLineSeqNo = intGroupDetailLineSeqNo + 1
                                mySalesTransactionLineFromQB.LineType = "GroupItem"
                                mySalesTransactionLineFromQB.GroupDetailSeqNo = intGroupDetailLineSeqNo
                                mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                                ' Members take their dates from the receipt header, not from the
                                ' group row.
                                mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                                ' A member without an item reference leaves both item fields at
                                ' the object's defaults.
                                If Not rlineg.ItemRef Is Nothing Then
                                    mySalesTransactionLineFromQB.ItemRefFullName =
                                        HttpUtility.HtmlDecode(QBGetStringVal(rlineg.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                    mySalesTransactionLineFromQB.ItemRefListID =
                                        HttpUtility.HtmlDecode(QBGetStringVal(rlineg.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                                End If

                                ' Every member carries the group's IsPrintItemsInGroup flag. The
                                ' group header and footer rows do not get it.
                                mySalesTransactionLineFromQB.PrintItemsInGroup = rg.IsPrintItemsInGroup.GetValue
                                mySalesTransactionLineFromQB.Description =
                                    HttpUtility.HtmlDecode(QBGetStringVal(rlineg.Desc, 0).ToString.Replace("&quot;", """"))
                                mySalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(rlineg.Amount)
                                mySalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(rlineg.Quantity)
                                ' Rate and RatePercent are read only when the rate choice object
                                ' is present; otherwise both keep their defaults.
                                If Not rlineg.ORRate Is Nothing Then
                                    mySalesTransactionLineFromQB.Rate = QBGetDecimalVal(rlineg.ORRate.Rate)
                                    mySalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(rlineg.ORRate.RatePercent)
                                End If
                                ' Unit of measure fields are assigned only when present, so absent
                                ' values stay at the object's defaults rather than becoming empty
                                ' strings.
                                If Not rlineg.UnitOfMeasure Is Nothing Then
                                    mySalesTransactionLineFromQB.UOM = QBGetStringVal(rlineg.UnitOfMeasure, 0)
                                End If
                                If Not rlineg.OverrideUOMSetRef Is Nothing Then
                                    mySalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(rlineg.OverrideUOMSetRef.FullName, 0)
                                    mySalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(rlineg.OverrideUOMSetRef.ListID, 0)
                                End If
                                ' The member gets the group's line number, not a new one.
                                mySalesTransactionLineFromQB.InvoiceLineSeqNo = intInvoiceLineSeqNo
                                mySalesTransactionLineFromQB.TxnLineID =
                                    HttpUtility.HtmlDecode(QBGetStringVal(rlineg.TxnLineID, 0).ToString.Replace("&quot;", """"))
                                Try
                                    mySalesTransactionLineFromQB.Other1 =
                                        HttpUtility.HtmlDecode(QBGetStringVal(rlineg.Other1, 0).ToString.Replace("&quot;", """"))
                                    mySalesTransactionLineFromQB.Other2 =
                                        HttpUtility.HtmlDecode(QBGetStringVal(rlineg.Other2, 0).ToString.Replace("&quot;", """"))
                                Catch ex As Exception
                                End Try
                                pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                                ' Member custom fields are keyed by the header TxnID plus the
                                ' member's own TxnLineID.
                                If Not rlineg.DataExtRetList Is Nothing AndAlso
                                    rlineg.DataExtRetList.Count > 0 Then
                                    Dim x As Int16 = 0
                                    Dim datext As Interop.QBFC16.IDataExtRet
                                    Dim mySalesTransactionLineCustomFieldFromQB As RALRIREN.SalesTransactionLineCustomFieldFromQB
                                    For x = 0 To rlineg.DataExtRetList.Count - 1
                                        datext = rlineg.DataExtRetList.GetAt(x)

                                        mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                        mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                        mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                        mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                        mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                        mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT

                                        mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(datext.DataExtName, 0)
                                        mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(datext.DataExtValue, 200)
                                        mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(datext.DataExtType, 0)
                                        If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                            pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                                strSimpleException = "add SalesReceiptlinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString
                                                fnDebug(strSimpleException, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If

                        ' The footer is a synthetic row that closes the group. It has detail
                        ' number 999, the "-GF" line ID, and the group description, total and
                        ' dates saved before the member loop.
                        strErrStep = "create group footer"
                        mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                        mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                        mySalesTransactionLineFromQB.LineType = "GroupFooter"
                        mySalesTransactionLineFromQB.GroupDetailSeqNo = 999
                        ' The footer's header ID comes from rs.TxnID through QBGetStringVal,
                        ' without the quote replacement and HtmlDecode applied to the header's own
                        ' TxnID.
                        mySalesTransactionLineFromQB.TxnHeaderID =
                            QBGetStringVal(rs.TxnID, 0)
                        mySalesTransactionLineFromQB.TxnLineID = strLineTxnLineID
                        mySalesTransactionLineFromQB.Description = strItemDesc
                        mySalesTransactionLineFromQB.LineTotal = decSimpleTotalAmount
                        mySalesTransactionLineFromQB.CreatedDT = datSimpleCreatedDT
                        mySalesTransactionLineFromQB.ModifiedDT = datSimpleModifiedDT
                        ' The footer shares the group's line number, so the header, members and
                        ' footer of one group all carry the same InvoiceLineSeqNo.
                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = intInvoiceLineSeqNo
                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                    ElseIf rLine.ortype = Interop.QBFC16.ENORSalesReceiptLineRet.orsrlrSalesReceiptLineRet Then

                        Dim rl As Interop.QBFC16.ISalesReceiptLineRet
                        rl = rLine.SalesReceiptLineRet

                        Dim mySalesTransactionLineFromQB As RALRIREN.SalesTransactionLineFromQB
                        mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB

                        ' A plain line takes the next line number. Its GroupDetailSeqNo is not
                        ' assigned here.
                        intInvoiceLineSeqNo = intInvoiceLineSeqNo + 1
                        mySalesTransactionLineFromQB.LineType = "Item"
                        mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                        mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                        mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                        mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                        If Not rl.ItemRef Is Nothing Then
                            mySalesTransactionLineFromQB.ItemRefFullName =
                                HttpUtility.HtmlDecode(QBGetStringVal(rl.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromQB.ItemRefListID =
                                HttpUtility.HtmlDecode(QBGetStringVal(rl.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        mySalesTransactionLineFromQB.Description =
                            HttpUtility.HtmlDecode(QBGetStringVal(rl.Desc, 0).ToString.Replace("&quot;", """"))
                        mySalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(rl.Amount)
                        mySalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(rl.Quantity)
                        If Not rl.ORRate Is Nothing Then
                            mySalesTransactionLineFromQB.Rate = QBGetDecimalVal(rl.ORRate.Rate)
                            mySalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(rl.ORRate.RatePercent)
                        End If
                        If Not rl.UnitOfMeasure Is Nothing Then
                            mySalesTransactionLineFromQB.UOM = QBGetStringVal(rl.UnitOfMeasure, 0)
                        End If
                        If Not rl.OverrideUOMSetRef Is Nothing Then
                            mySalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(rl.OverrideUOMSetRef.FullName, 0)
                            mySalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(rl.OverrideUOMSetRef.ListID, 0)
                        End If
                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = intInvoiceLineSeqNo
                        mySalesTransactionLineFromQB.TxnLineID =
                            HttpUtility.HtmlDecode(QBGetStringVal(rl.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        ' Other1 and Other2 are read early-bound here, unlike the group case, but
                        ' failures are still swallowed.
                        Try
                            mySalesTransactionLineFromQB.Other1 =
                            HttpUtility.HtmlDecode(QBGetStringVal(rl.Other1, 0).ToString.Replace("&quot;", """"))
                            mySalesTransactionLineFromQB.Other2 =
                                HttpUtility.HtmlDecode(QBGetStringVal(rl.Other2, 0).ToString.Replace("&quot;", """"))
                        Catch ex As Exception
                        End Try
                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                        ' Line custom fields are keyed by the header TxnID and this line's
                        ' TxnLineID, and carry the receipt's dates.
                        If Not rl.DataExtRetList Is Nothing AndAlso
                            rl.DataExtRetList.Count > 0 Then
                            Dim x As Int16 = 0
                            Dim datext As Interop.QBFC16.IDataExtRet
                            Dim mySalesTransactionLineCustomFieldFromQB As RALRIREN.SalesTransactionLineCustomFieldFromQB

                            For x = 0 To rl.DataExtRetList.Count - 1
                                datext = rl.DataExtRetList.GetAt(x)

                                mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT

                                mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(datext.DataExtName, 0)
                                mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(datext.DataExtValue, 200)
                                mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(datext.DataExtType, 0)
                                If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                    pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                        strSimpleException = "add SalesReceiptlinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString
                                        fnDebug(strSimpleException, 5, False, True, False, False, False, False, 3000000)
                                    End If
                                End If
                            Next
                        End If

                    End If
                Next

                ' These out values are taken without decoding and are overwritten by each
                ' completed receipt. The "success" set just below is what the check after the loop
                ' reads.
                pOutEditSequence = rs.EditSequence.GetValue()
                pOutListID = rs.TxnID.GetValue()
                pOutReason = "success"

                ' Pumps pending window messages so that a cancel click can set bStop. The flag is
                ' checked only between receipts, never in the middle of one.
                System.Windows.Forms.Application.DoEvents()
                ' On cancel, Exit Try skips the success check, so the cancel message stays in
                ' pOutReason and the function returns False. Records already appended remain in
                ' the lists, and RetB records the cancel.
                If bStop = True Then
                    bSuccessful = False
                    RetB = eRetB.Canceled
                    pOutReason = "Populate SalesReceipts: User canceled sync"
                    Exit Try
                End If
            Next

            ' The outcome comes from the last completed receipt's reason, compared
            ' case-insensitively. On success the reason is then cleared to an empty string.
            bSuccessful = If(pOutReason.ToLower = "success", True, False)
            pOutReason = ""
            ' A failed outcome replaces the reason with a general failure message.
            If Not bSuccessful Then
                pOutReason = "Populating RALRIREN SalesReceipt info from QB data failed " & strErrmsg
            End If

        Catch ex As Exception
            ' Any section rethrow or unexpected error lands here. The accumulated pOutReason is
            ' kept behind a fixed prefix, and the Err= part shows bSuccessful, which is False at
            ' this point.
            bSuccessful = False
            pOutReason = "Populate RALRIREN SalesReceipt Info Err=" & bSuccessful & " " & pOutReason
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch exInner As Exception
            End Try
            ' Finally still runs before this value is returned, so the exit log lines are written
            ' on the exception path too.
            Return False
        Finally
            ' Runs on every exit path, including the empty batch, cancel and exception. It writes
            ' one debug entry and one INFO log line per call.
            strSimpleException = "Populate SalesReceipts Exit " & bSuccessful & " " & pOutReason & strErrmsg
            fnDebug(strSimpleException, 5, False, True, False, False, False, False, 3000000)

            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate SalesReceipts " & strErrmsg, False, "", "", "", "", "", "", "Added")
        End Try
        ' Reached on normal completion, on the empty-batch exit and on cancel; the exception path
        ' has already returned False.
        Return bSuccessful
    End Function
#End Region

End Module
End Namespace
