' Converts a list of QBFC sales-order responses into flat records for headers, header custom
' fields, lines and line custom fields, and appends them to four lists owned by the caller. Each
' order is read in turn: header fields come first, in guarded sections that turn any failure into
' a descriptive exception, then the header's custom fields, then its lines. A line group becomes a
' GroupHeader record, one GroupItem record per child and a built GroupFooter record. Records are
' tied together by the order's TxnID and each line's TxnLineID, and a per-order counter gives an
' item line, or every row of a group, a shared sequence number. The function reads module state
' (company id, log verbosity, stop flag), sets RetB on cancel, and returns a Boolean boxed as
' Object, with the outcome text left in pOutReason.
Imports System.Web
Imports Interop.QBFC16

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

    ''' <summary>
    ''' The four ByRef lists are only appended to, never replaced, so the caller must pass
    ''' instantiated lists; a Nothing list makes the first Add throw, which the outer Catch turns
    ''' into a False result. Records added before a failure or a cancel stay in the lists, so when
    ''' the result is False the caller cannot treat them as a complete set. pOutListID and
    ''' pOutEditSequence are overwritten for each finished order, so on return they describe the
    ''' last order that was fully processed.
    ''' </summary>
    Private Function PopulateRALRIRENSalesOrderData(ByVal pTranType As String, ByVal pSalesOrderRetList As ISalesOrderRetList,
                                                ByVal pGetLinked As Boolean,
                                                ByRef pSalesOrderHeaderFromQBLO As List(Of RALRIREN.SalesOrderHeaderFromQB),
                                                ByRef pSalesOrderHeaderCustomFieldFromQBLO As List(Of RALRIREN.SalesOrderHeaderCustomFieldFromQB),
                                                ByRef pSalesOrderLineFromQBLO As List(Of RALRIREN.SalesOrderLineFromQB),
                                                ByRef pSalesOrderLineCustomFieldFromQBLO As List(Of RALRIREN.SalesOrderLineCustomFieldFromQB),
                                                Optional ByRef pOutReason As String = "", Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "") As Object
        ' Holds the current order's TxnID, used only to label error messages. If reading the TxnID
        ' itself fails, it still holds the previous order's id, or "" for the first order.
        Dim sXRefId As String = ""
        Dim sTranNumber As String = ""

        ' Starts True, so a call that leaves through Exit Try on empty input returns True. It is
        ' recomputed after the loop and forced to False on cancel; it is also the value that
        ' ExitProc returns.
        Dim bGetError As Boolean = True

        ' Child position inside the current group. It is reset to 0 at each group header, so the
        ' first child gets 1 and the second gets 2; the header itself is stored as 0 and the
        ' footer as 999.
        Dim linklevel As Integer = 0
        ' Per-order top-level line counter stored as InvoiceLineSeqNo. Each item line and each
        ' group advance it by one, and a group's header, children and footer all share the group's
        ' value.
        Dim linklineno As Integer = 0

        ' Appended to the failure text and to the exit logs; nothing in this function assigns it
        ' beyond "".
        Dim sBuild As String = ""

        Dim SKU As String = ""
        Dim linktoLinkID As String = ""
        ' Group footer data is captured here while the group header is built, because the footer
        ' record is only created after all the children have been added.
        Dim FootDebDesc As String = ""
        Dim dtCreated, dtModified As DateTime
        Dim decFootAmoun As Decimal = 0

        ' TxnLineID given to the group footer: the group header's trimmed TxnLineID with "-GF"
        ' appended. For example, "A1B2-77" becomes "A1B2-77-GF", which keeps the footer distinct
        ' from its header.
        Dim linklineTxnLineId As String = ""

        Try
            Dim iSalesOrderList As Integer

            ' Empty input is not an error: the code sets the reason to "no SalesOrders" and leaves
            ' the Try. Only Finally's logging runs after that, and the function returns the
            ' initial True.
            If pSalesOrderRetList Is Nothing OrElse pSalesOrderRetList.Count < 1 Then
                pOutReason = "no SalesOrders"
                Exit Try
            End If

            ' One order is processed fully, from header and custom fields to every line, before
            ' the next order is read. Cancel is checked only between orders.
            For iSalesOrderList = 0 To pSalesOrderRetList.Count - 1
                Dim qbSOfromQB As ISalesOrderRet = pSalesOrderRetList.GetAt(iSalesOrderList)
                ' An order without a line list is skipped entirely: no header is stored, and
                ' pOutReason keeps whatever the previous order left there.
                If qbSOfromQB.ORSalesOrderLineRetList Is Nothing Then
                    Continue For
                End If

                ' Sequence numbers restart for each order, so the first top-level line of every
                ' order is numbered 1.
                linklineno = 0

                Dim SalesOrderHeaderFromQB As RALRIREN.SalesOrderHeaderFromQB

                Dim an_SalesOrderHeaderCustomFieldFromQB As RALRIREN.SalesOrderHeaderCustomFieldFromQB

                Dim qbORSalesOrderLineRet As IORSalesOrderLineRet
                Dim qbSalesOrderLineRet As ISalesOrderLineRet
                Dim qbSalesOrderLineGroupRet As ISalesOrderLineGroupRet


                Dim freeformRet As RALRIREN.SalesOrderLineFromQB
                Dim freeformCustomFieldRet As RALRIREN.SalesOrderLineCustomFieldFromQB


                Dim i As Integer = 0

                ' The header is built in four guarded sections. A failure in any one of them
                ' appends the section name and the TxnID to pOutReason and rethrows, which ends
                ' processing of all remaining orders through the outer Catch.
                SalesOrderHeaderFromQB = New RALRIREN.SalesOrderHeaderFromQB
                Try
                    ' Every text field goes through the same decode, so stored strings hold plain
                    ' characters; e.g. "&amp;" in the returned value is stored as "&".
                    SalesOrderHeaderFromQB.TxnID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.TxnID, 0).ToString.Replace("&quot;", """"))
                    ' Captured right after the TxnID is read, so that errors in the later sections
                    ' can name the order they belong to.
                    sXRefId = SalesOrderHeaderFromQB.TxnID

                    SalesOrderHeaderFromQB.CompanyID = MelvotorITSync.MyCompanyId
                    ' The timestamps read here are reused as CreatedDT and ModifiedDT for every
                    ' custom field and line record of this order.
                    SalesOrderHeaderFromQB.CreatedDT = Convert.ToDateTime(qbSOfromQB.TimeCreated.GetValue)
                    SalesOrderHeaderFromQB.ModifiedDT = Convert.ToDateTime(qbSOfromQB.TimeModified.GetValue)

                    SalesOrderHeaderFromQB.CustomerListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.CustomerRef.ListID, 0).ToString.Replace("&quot;", """"))
                    SalesOrderHeaderFromQB.TxnDate = Convert.ToDateTime(qbSOfromQB.TxnDate.GetValue)
                    SalesOrderHeaderFromQB.TxnNumber = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.TxnNumber, 0).ToString.Replace("&quot;", """"))
                    SalesOrderHeaderFromQB.RefNumber = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.RefNumber, 0).ToString.Replace("&quot;", """"))
                Catch ex As Exception
                    sTranNumber = " Exception creating general header info"
                    pOutReason &= "Get " & pTranType & " Create header general area - TxnID=" & sXRefId.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                                If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
                    Catch
                    End Try
                    ' The accumulated reason becomes the new exception's message. The outer Catch
                    ' then prefixes pOutReason and appends ex.Message again, so the section text
                    ' appears twice in the final reason.
                    Throw New Exception(pOutReason)
                End Try

                Try 'financials
                    sTranNumber = " next line is mySalesOrderHeaderFromQB.AppliedAmount = 0 Then"
                    SalesOrderHeaderFromQB.SubTotal = QBGetDecimalVal(qbSOfromQB.Subtotal)
                    SalesOrderHeaderFromQB.SalesTaxTotal = QBGetDecimalVal(qbSOfromQB.SalesTaxTotal)
                    ' TotalAmount is derived here rather than read from the response. For example,
                    ' a subtotal of 100.00 and sales tax of 8.25 are stored as 108.25.
                    SalesOrderHeaderFromQB.TotalAmount = SalesOrderHeaderFromQB.SalesTaxTotal +
                        SalesOrderHeaderFromQB.SubTotal
                Catch ex As Exception
                    sTranNumber = " exception in  mySalesOrderHeaderFromQB.AppliedAmount = 0 Then"
                    pOutReason &= "Error when Initializing header financials area - TxnID=" & sXRefId.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                                If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
                    Catch
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    sTranNumber = " SalesOrder PONumber"
                    ' Synapse warehouse source app count on header's customer PONumber not being null
                    If qbSOfromQB.PONumber Is Nothing Then
                        SalesOrderHeaderFromQB.PONumber = ""
                    Else
                        SalesOrderHeaderFromQB.PONumber = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.PONumber, 0).ToString.Replace("&quot;", """"))
                    End If

                    sTranNumber = " SalesOrder DueDate"
                    ' DueDate is assigned only when the element is present. An empty value becomes
                    ' Nothing in the nullable date, and any other value goes through
                    ' Convert.ToDateTime, which throws on text it cannot parse and so fails this
                    ' section.
                    If Not qbSOfromQB.DueDate Is Nothing Then SalesOrderHeaderFromQB.DueDate = If(qbSOfromQB.DueDate.GetValue.ToString = "", Nothing, CType(Convert.ToDateTime(qbSOfromQB.DueDate.GetValue.ToString), DateTime?))

                    sTranNumber = " SalesOrder ShipDate"
                    ' Same rule as DueDate: ShipDate keeps its default when the element is absent,
                    ' and is Nothing when the element is present but empty.
                    If Not qbSOfromQB.ShipDate Is Nothing Then SalesOrderHeaderFromQB.ShipDate = If(qbSOfromQB.ShipDate.GetValue.ToString = "", Nothing, CType(Convert.ToDateTime(qbSOfromQB.ShipDate.GetValue.ToString), DateTime?))
                    sTranNumber = " SalesOrder TermsRef"
                    If qbSOfromQB.TermsRef Is Nothing Then
                        SalesOrderHeaderFromQB.TermsRefFullName = ""
                        SalesOrderHeaderFromQB.TermsRefListID = ""
                    Else
                        SalesOrderHeaderFromQB.TermsRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.TermsRef.FullName, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.TermsRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.TermsRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If
                    sTranNumber = " SalesOrder IsFullyInvoiced"
                    ' Unlike the reference fields above, the two flags read here are not checked
                    ' for Nothing, so a missing flag throws and fails the whole call through this
                    ' section's Catch.
                    SalesOrderHeaderFromQB.IsFullyInvoiced = Convert.ToBoolean(qbSOfromQB.IsFullyInvoiced.GetValue)

                    sTranNumber = " SalesOrder IsPending"
                    SalesOrderHeaderFromQB.IsManuallyClosed = Convert.ToBoolean(qbSOfromQB.IsManuallyClosed.GetValue)

                    sTranNumber = " SalesOrder ShipMethodRef"
                    If qbSOfromQB.ShipMethodRef Is Nothing Then
                        SalesOrderHeaderFromQB.ShipMethodRefFullName = ""
                        SalesOrderHeaderFromQB.ShipMethodRefListID = ""
                    Else
                        SalesOrderHeaderFromQB.ShipMethodRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipMethodRef.FullName, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipMethodRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipMethodRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If

                    sTranNumber = " SalesOrder ClassRef"
                    If qbSOfromQB.ClassRef Is Nothing Then
                        SalesOrderHeaderFromQB.ClassFullName = ""
                        SalesOrderHeaderFromQB.ClassListID = ""
                    Else
                        SalesOrderHeaderFromQB.ClassFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ClassRef.FullName, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ClassListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ClassRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If

                Catch ex As Exception
                    sTranNumber = " Exception " & sTranNumber
                    pOutReason &= "Get " & pTranType & " - Create header type specific info - TxnID=" & sXRefId.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                                If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
                    Catch
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    sTranNumber = " next line is mySalesOrderHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    If qbSOfromQB.CustomerMsgRef Is Nothing Then
                        SalesOrderHeaderFromQB.CustomerMessageFullName = ""
                    Else
                        SalesOrderHeaderFromQB.CustomerMessageFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.CustomerMsgRef.FullName, 0).ToString.Replace("&quot;", """"))
                    End If
                    ' Status is a constant for every header built here; it is not read from the
                    ' response.
                    SalesOrderHeaderFromQB.Status = "Active"
                    ' FOB and Memo are read without a Nothing check of their own and rely on
                    ' QBGetStringVal being handed the element directly.
                    SalesOrderHeaderFromQB.FOB = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.FOB, 0).ToString.Replace("&quot;", """"))
                    If qbSOfromQB.SalesRepRef Is Nothing Then
                        SalesOrderHeaderFromQB.SalesRepRefFullName = ""
                        SalesOrderHeaderFromQB.SalesRepRefListID = ""
                    Else
                        SalesOrderHeaderFromQB.SalesRepRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.SalesRepRef.FullName, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.SalesRepRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.SalesRepRef.ListID, 0).ToString.Replace("&quot;", """"))
                    End If
                    SalesOrderHeaderFromQB.Memo = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.Memo, 0).ToString.Replace("&quot;", """"))
                Catch ex As Exception
                    sTranNumber = " catch in  mySalesOrderHeaderFromQB.CustomerMessageFullName = blah blah blah"
                    pOutReason &= "Get " & pTranType & " Create header other general info area - TxnID=" & sXRefId.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".  Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                                If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
                    Catch
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                Try
                    sTranNumber = " in bill/ship address block"
                    ' Synapse warehouse source app count on address fields not being null
                    If qbSOfromQB.BillAddress Is Nothing Then
                        SalesOrderHeaderFromQB.BillToAddr1 = ""
                        SalesOrderHeaderFromQB.BillToAddr2 = ""
                        SalesOrderHeaderFromQB.BillToAddr3 = ""
                        SalesOrderHeaderFromQB.BillToAddr4 = ""
                        SalesOrderHeaderFromQB.BillToAddr5 = ""
                        SalesOrderHeaderFromQB.BillToCity = ""
                        SalesOrderHeaderFromQB.BillToState = ""
                        SalesOrderHeaderFromQB.BillToPostalCode = ""
                        SalesOrderHeaderFromQB.BillToCountry = ""
                        SalesOrderHeaderFromQB.BillToNote = ""
                    Else
                        SalesOrderHeaderFromQB.BillToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToCity = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.City, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToState = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.State, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToCountry = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Country, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.BillToNote = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.BillAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If
                    ' Synapse warehouse source app count on address fields not being null
                    If qbSOfromQB.ShipAddress Is Nothing Then
                        SalesOrderHeaderFromQB.ShipToAddr1 = ""
                        SalesOrderHeaderFromQB.ShipToAddr2 = ""
                        SalesOrderHeaderFromQB.ShipToAddr3 = ""
                        SalesOrderHeaderFromQB.ShipToAddr4 = ""
                        SalesOrderHeaderFromQB.ShipToAddr5 = ""
                        SalesOrderHeaderFromQB.ShipToCity = ""
                        SalesOrderHeaderFromQB.ShipToState = ""
                        SalesOrderHeaderFromQB.ShipToPostalCode = ""
                        SalesOrderHeaderFromQB.ShipToCountry = ""
                        SalesOrderHeaderFromQB.ShipToNote = ""
                    Else
                        SalesOrderHeaderFromQB.ShipToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToCity = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.City, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToState = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.State, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToCountry = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Country, 0).ToString.Replace("&quot;", """"))
                        SalesOrderHeaderFromQB.ShipToNote = HttpUtility.HtmlDecode(QBGetStringVal(qbSOfromQB.ShipAddress.Note, 0).ToString.Replace("&quot;", """"))
                    End If
                Catch ex As Exception
                    sTranNumber = " exception in bill/ship address block"
                    pOutReason &= "Get " & pTranType & " Create header bill to and ship to area - TxnID=" & sXRefId.ToString &
                    " Err=" & Err.Number & " " & Err.Description
                    Try
                        pOutReason &= ".   Message: " & ex.Message
                        pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                        pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                                If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
                    Catch
                    End Try
                    Throw New Exception(pOutReason)
                End Try

                If SalesOrderHeaderFromQB Is Nothing Then
                    If RetB = eRetB.Canceled Then
                        Continue For
                    End If
                End If

                ' The header is appended before its custom fields and lines are read. A later
                ' failure in this order therefore leaves a header in the list with only some of
                ' its lines.
                pSalesOrderHeaderFromQBLO.Add(SalesOrderHeaderFromQB)
                ' Header custom fields are keyed to the order by its TxnID and carry the header's
                ' timestamps. Name, value and type are stored without the HtmlDecode step used for
                ' the header's own text fields.
                If qbSOfromQB.DataExtRetList IsNot Nothing Then
                    If qbSOfromQB.DataExtRetList.Count > 0 Then
                        Dim i2 As Int16 = 0
                        Dim qbCustomField As IDataExtRet
                        For i2 = 0 To qbSOfromQB.DataExtRetList.Count - 1 Step 1
                            qbCustomField = qbSOfromQB.DataExtRetList.GetAt(i2)
                            an_SalesOrderHeaderCustomFieldFromQB = New RALRIREN.SalesOrderHeaderCustomFieldFromQB
                            an_SalesOrderHeaderCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            an_SalesOrderHeaderCustomFieldFromQB.SalesOrderHeaderTxnID = SalesOrderHeaderFromQB.TxnID
                            an_SalesOrderHeaderCustomFieldFromQB.CreatedDT = SalesOrderHeaderFromQB.CreatedDT
                            an_SalesOrderHeaderCustomFieldFromQB.ModifiedDT = SalesOrderHeaderFromQB.ModifiedDT
                            an_SalesOrderHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(qbCustomField.DataExtName, 0)
                            ' The value is the only custom field part fetched with 200 as the
                            ' second argument; name and type pass 0.
                            an_SalesOrderHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(qbCustomField.DataExtValue, 200)
                            an_SalesOrderHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(qbCustomField.DataExtType, 0)
                            If an_SalesOrderHeaderCustomFieldFromQB IsNot Nothing Then
                                pSalesOrderHeaderCustomFieldFromQBLO.Add(an_SalesOrderHeaderCustomFieldFromQB)
                                If intLogVerbosity >= eLogVerbosity.Debug Then
                                    fnDebug("add SalesOrdercustomfield " & an_SalesOrderHeaderCustomFieldFromQB.SalesOrderHeaderTxnID & " " &
                                        an_SalesOrderHeaderCustomFieldFromQB.DataExtName.ToString & " " & an_SalesOrderHeaderCustomFieldFromQB.DataExtValue.ToString,
                                        5, False, True, False, False, False, False, 3000000)
                                End If
                            End If
                        Next
                    End If
                End If

                ' Lines are walked in response order. Only group and single-line entries are
                ' handled; an entry of any other ortype produces no record and does not advance
                ' the sequence number.
                For i = 0 To qbSOfromQB.ORSalesOrderLineRetList.Count - 1 Step 1
                    qbORSalesOrderLineRet = qbSOfromQB.ORSalesOrderLineRetList.GetAt(i)

                    ' A group yields at least two records, a GroupHeader and a GroupFooter, with
                    ' one GroupItem record between them for each child line.
                    If qbORSalesOrderLineRet.ortype = ENORSalesOrderLineRet.orsolrSalesOrderLineGroupRet Then
                        qbSalesOrderLineGroupRet = qbORSalesOrderLineRet.SalesOrderLineGroupRet

                        freeformRet = New RALRIREN.SalesOrderLineFromQB
                        ' The group takes the next top-level number, and every child and the
                        ' footer reuse it, so an order made of an item, a two-child group and
                        ' another item is numbered 1; 2,2,2,2; 3.
                        linklineno = linklineno + 1
                        linklevel = 0

                        freeformRet.LineType = "GroupHeader"
                        freeformRet.CompanyID = MelvotorITSync.MyCompanyId
                        freeformRet.CreatedDT = SalesOrderHeaderFromQB.CreatedDT
                        freeformRet.ModifiedDT = SalesOrderHeaderFromQB.ModifiedDT

                        ' TxnHeaderID links each line record to its order header and comes from
                        ' the header's decoded TxnID.
                        freeformRet.TxnHeaderID = SalesOrderHeaderFromQB.TxnID

                        If Not qbSalesOrderLineGroupRet.ItemGroupRef Is Nothing Then
                            freeformRet.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineGroupRet.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", """"))
                            freeformRet.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineGroupRet.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        ' The group header is always position 0, so within one InvoiceLineSeqNo
                        ' the rows sort as header 0, children 1..n, footer 999.
                        freeformRet.GroupDetailSeqNo = 0
                        ' The group's print flag is copied to the header here and to each child
                        ' further down, so every record of a group carries the same value.
                        freeformRet.PrintItemsInGroup = qbSalesOrderLineGroupRet.IsPrintItemsInGroup.GetValue
                        Dim decLineQuantity As Decimal = 0
                        decLineQuantity = QBGetDecimalVal(qbSalesOrderLineGroupRet.Quantity)
                        freeformRet.QuantityOrdered = decLineQuantity
                        ' The group header's invoiced quantity is fixed at 0; only child lines
                        ' read an invoiced quantity from the response.
                        freeformRet.QuantityInvoiced = 0
                        freeformRet.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        freeformRet.InvoiceLineSeqNo = CType(linklineno, Integer)

                        linklineTxnLineId = freeformRet.TxnLineID.Trim & "-GF"

                        ' The group's description and total are not put on the header record; they
                        ' are kept for the footer, which gets them as Description and LineTotal.
                        FootDebDesc = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineGroupRet.Desc, 0).ToString.Replace("&quot;", """"))

                        decFootAmoun = QBGetDecimalVal(qbSalesOrderLineGroupRet.TotalAmount)
                        SKU = freeformRet.ItemRefListID
                        ' The footer takes these timestamps, which are the order header's
                        ' timestamps copied onto the group header.
                        dtCreated = freeformRet.CreatedDT
                        dtModified = freeformRet.ModifiedDT
                        ' The group header is added before its custom fields and children, keeping
                        ' the list in the order header, children, footer.
                        pSalesOrderLineFromQBLO.Add(freeformRet)

                        ' Group-level custom fields are keyed by the group header's TxnHeaderID
                        ' and TxnLineID, the same pair that child lines use for their own custom
                        ' fields.
                        If qbSalesOrderLineGroupRet.DataExtRetList IsNot Nothing Then
                            If qbSalesOrderLineGroupRet.DataExtRetList.Count > 0 Then
                                Dim i2 As Int16 = 0
                                Dim qbCustomField As IDataExtRet
                                For i2 = 0 To qbSalesOrderLineGroupRet.DataExtRetList.Count - 1 Step 1
                                    qbCustomField = qbSalesOrderLineGroupRet.DataExtRetList.GetAt(i2)
                                    freeformCustomFieldRet = New RALRIREN.SalesOrderLineCustomFieldFromQB
                                    freeformCustomFieldRet.CompanyID = MelvotorITSync.MyCompanyId
                                    freeformCustomFieldRet.SalesOrderLineTxnHeaderID = freeformRet.TxnHeaderID
                                    freeformCustomFieldRet.SalesOrderLineTxnLineID = freeformRet.TxnLineID
                                    freeformCustomFieldRet.CreatedDT = freeformRet.CreatedDT
                                    freeformCustomFieldRet.ModifiedDT = freeformRet.ModifiedDT
                                    freeformCustomFieldRet.DataExtName = QBGetStringVal(qbCustomField.DataExtName, 0)
                                    freeformCustomFieldRet.DataExtValue = QBGetStringVal(qbCustomField.DataExtValue, 200)
                                    freeformCustomFieldRet.DataExtType = QBGetStringVal(qbCustomField.DataExtType, 0)
                                    If freeformCustomFieldRet IsNot Nothing Then
                                        pSalesOrderLineCustomFieldFromQBLO.Add(freeformCustomFieldRet)
                                        If intLogVerbosity >= eLogVerbosity.Debug Then
                                            fnDebug("add SalesOrderlinecustomfield " & freeformCustomFieldRet.SalesOrderLineTxnHeaderID & "/" & freeformCustomFieldRet.SalesOrderLineTxnLineID & " " &
                                                freeformCustomFieldRet.DataExtName.ToString & " " & freeformCustomFieldRet.DataExtValue.ToString,
                                                5, False, True, False, False, False, False, 3000000)
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        ' A group without a child list still gets its header and footer records,
                        ' with no GroupItem records between them.
                        If qbSalesOrderLineGroupRet.SalesOrderLineRetList IsNot Nothing Then
                            For ii = 0 To qbSalesOrderLineGroupRet.SalesOrderLineRetList.Count - 1 Step 1
                                qbSalesOrderLineRet = qbSalesOrderLineGroupRet.SalesOrderLineRetList.GetAt(ii)

                                freeformRet = New RALRIREN.SalesOrderLineFromQB
                                ' The child position grows by one per child: the first child is 1
                                ' and the third is 3. The counter restarts at 0 only at the next
                                ' group.
                                linklevel = linklevel + 1
                                freeformRet.LineType = "GroupItem"
                                freeformRet.GroupDetailSeqNo = linklevel
                                freeformRet.CompanyID = MelvotorITSync.MyCompanyId
                                freeformRet.CreatedDT = SalesOrderHeaderFromQB.CreatedDT
                                freeformRet.ModifiedDT = SalesOrderHeaderFromQB.ModifiedDT

                                freeformRet.TxnHeaderID = SalesOrderHeaderFromQB.TxnID
                                If qbSalesOrderLineRet.ItemRef Is Nothing Then
                                Else
                                    freeformRet.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                    freeformRet.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                                End If

                                ' The print flag is read from the parent group, not from the child
                                ' line.
                                freeformRet.PrintItemsInGroup = qbSalesOrderLineGroupRet.IsPrintItemsInGroup.GetValue
                                ' As with header flags, a missing IsManuallyClosed element throws
                                ' here; there is no local guard inside the line loop, so the error
                                ' goes straight to the outer Catch without a section label.
                                freeformRet.IsManuallyClosed = Convert.ToBoolean(qbSalesOrderLineRet.IsManuallyClosed.GetValue)
                                freeformRet.Description = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Desc, 0).ToString.Replace("&quot;", """"))
                                freeformRet.LineTotal = QBGetDecimalVal(qbSalesOrderLineRet.Amount)
                                freeformRet.QuantityOrdered = QBGetDecimalVal(qbSalesOrderLineRet.Quantity)
                                freeformRet.QuantityInvoiced = QBGetDecimalVal(qbSalesOrderLineRet.Invoiced)
                                ' Rate and RatePercent are copied only when the rate choice
                                ' element exists; otherwise both keep the record's defaults.
                                If qbSalesOrderLineRet.ORRate IsNot Nothing Then
                                    freeformRet.Rate = QBGetDecimalVal(qbSalesOrderLineRet.ORRate.Rate)
                                    freeformRet.RatePercent = QBGetDecimalVal(qbSalesOrderLineRet.ORRate.RatePercent)
                                End If
                                If qbSalesOrderLineRet.UnitOfMeasure IsNot Nothing Then
                                    freeformRet.UOM = QBGetStringVal(qbSalesOrderLineRet.UnitOfMeasure, 0)
                                End If
                                If qbSalesOrderLineRet.OverrideUOMSetRef IsNot Nothing Then
                                    freeformRet.UOMSetFullName = QBGetStringVal(qbSalesOrderLineRet.OverrideUOMSetRef.FullName, 0)
                                    freeformRet.UOMSetListID = QBGetStringVal(qbSalesOrderLineRet.OverrideUOMSetRef.ListID, 0)
                                End If
                                If qbSalesOrderLineRet.ClassRef IsNot Nothing Then
                                    freeformRet.ClassFullName = QBGetStringVal(qbSalesOrderLineRet.ClassRef.FullName, 0)
                                    freeformRet.ClassListID = QBGetStringVal(qbSalesOrderLineRet.ClassRef.ListID, 0)
                                End If
                                ' Children share the group's sequence number; GroupDetailSeqNo is
                                ' what orders them within the group.
                                freeformRet.InvoiceLineSeqNo = CType(linklineno, Integer)
                                freeformRet.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                                ' A failure reading Other1 or Other2 is swallowed: the line is
                                ' still added, and whichever of the two fields was not reached
                                ' keeps its default.
                                Try
                                    freeformRet.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                                    freeformRet.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                                Catch ex As Exception
                                End Try

                                ' Each child is appended right after its fields are set and before
                                ' its custom fields, so child records follow the group header in
                                ' response order.
                                pSalesOrderLineFromQBLO.Add(freeformRet)

                                ' A child's custom fields are keyed by the child's own TxnLineID,
                                ' not by the group's.
                                If qbSalesOrderLineRet.DataExtRetList IsNot Nothing Then
                                    If qbSalesOrderLineRet.DataExtRetList.Count > 0 Then
                                        Dim i2 As Int16 = 0
                                        Dim qbCustomField As IDataExtRet
                                        For i2 = 0 To qbSalesOrderLineRet.DataExtRetList.Count - 1 Step 1
                                            qbCustomField = qbSalesOrderLineRet.DataExtRetList.GetAt(i2)
                                            freeformCustomFieldRet = New RALRIREN.SalesOrderLineCustomFieldFromQB
                                            freeformCustomFieldRet.CompanyID = MelvotorITSync.MyCompanyId
                                            freeformCustomFieldRet.SalesOrderLineTxnHeaderID = freeformRet.TxnHeaderID
                                            freeformCustomFieldRet.SalesOrderLineTxnLineID = freeformRet.TxnLineID
                                            freeformCustomFieldRet.CreatedDT = freeformRet.CreatedDT
                                            freeformCustomFieldRet.ModifiedDT = freeformRet.ModifiedDT
                                            freeformCustomFieldRet.DataExtName = QBGetStringVal(qbCustomField.DataExtName, 0)
                                            freeformCustomFieldRet.DataExtValue = QBGetStringVal(qbCustomField.DataExtValue, 200)
                                            freeformCustomFieldRet.DataExtType = QBGetStringVal(qbCustomField.DataExtType, 0)
                                            If freeformCustomFieldRet IsNot Nothing Then
                                                pSalesOrderLineCustomFieldFromQBLO.Add(freeformCustomFieldRet)
                                                If intLogVerbosity >= eLogVerbosity.Debug Then
                                                    fnDebug("add SalesOrderlinecustomfield " & freeformCustomFieldRet.SalesOrderLineTxnHeaderID & "/" & freeformCustomFieldRet.SalesOrderLineTxnLineID & " " &
                                                        freeformCustomFieldRet.DataExtName.ToString & " " & freeformCustomFieldRet.DataExtValue.ToString,
                                                        5, False, True, False, False, False, False, 3000000)
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            Next ii
                        End If
                        ' The footer is built even when the group has no children, closing every
                        ' group in the line list.
                        sTranNumber = "create group footer"
                        freeformRet = New RALRIREN.SalesOrderLineFromQB
                        freeformRet.CompanyID = MelvotorITSync.MyCompanyId
                        freeformRet.LineType = "GroupFooter"
                        ' 999 puts the footer after every child, since children are numbered from
                        ' 1 upward; a group with 999 or more children would reach or pass that
                        ' value.
                        freeformRet.GroupDetailSeqNo = 999
                        ' The footer's TxnHeaderID is read straight from the response TxnID rather
                        ' than copied from the header record as the other lines do.
                        freeformRet.TxnHeaderID = QBGetStringVal(qbSOfromQB.TxnID, 0)

                        ' The derived "-GF" id ties the footer to its group header's TxnLineID.
                        freeformRet.TxnLineID = linklineTxnLineId
                        freeformRet.Description = FootDebDesc
                        ' The footer's LineTotal is the group's TotalAmount captured at the
                        ' header, e.g. a group total of 250.00 is stored here as 250.00.
                        freeformRet.LineTotal = decFootAmoun

                        freeformRet.CreatedDT = dtCreated
                        freeformRet.ModifiedDT = dtModified
                        ' The footer takes the group's sequence number, so header, children and
                        ' footer all share one InvoiceLineSeqNo.
                        freeformRet.InvoiceLineSeqNo = CType(linklineno, Integer)

                        ' The footer has no custom fields of its own; group custom fields were
                        ' attached to the group header's TxnLineID.
                        pSalesOrderLineFromQBLO.Add(freeformRet)

                    ElseIf qbORSalesOrderLineRet.ortype = ENORSalesOrderLineRet.orsolrSalesOrderLineRet Then
                        ' A single line becomes one "Item" record with its own sequence number. It
                        ' has no GroupDetailSeqNo assignment, so that field keeps the record's
                        ' default.
                        qbSalesOrderLineRet = qbORSalesOrderLineRet.SalesOrderLineRet

                        freeformRet = New RALRIREN.SalesOrderLineFromQB
                        ' Incremented before use, so the first item of an order gets 1, and an
                        ' item after a group gets the group's number plus one.
                        linklineno = linklineno + 1

                        freeformRet.LineType = "Item"
                        freeformRet.CompanyID = MelvotorITSync.MyCompanyId
                        freeformRet.CreatedDT = SalesOrderHeaderFromQB.CreatedDT
                        freeformRet.ModifiedDT = SalesOrderHeaderFromQB.ModifiedDT

                        freeformRet.TxnHeaderID = SalesOrderHeaderFromQB.TxnID

                        ' Unlike a group child, an item line sets no print flag.
                        freeformRet.IsManuallyClosed = Convert.ToBoolean(qbSalesOrderLineRet.IsManuallyClosed.GetValue)
                        If qbSalesOrderLineRet.ItemRef IsNot Nothing Then
                            freeformRet.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                            freeformRet.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If
                        freeformRet.Description = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Desc, 0).ToString.Replace("&quot;", """"))
                        freeformRet.LineTotal = QBGetDecimalVal(qbSalesOrderLineRet.Amount)
                        freeformRet.QuantityOrdered = QBGetDecimalVal(qbSalesOrderLineRet.Quantity)
                        freeformRet.QuantityInvoiced = QBGetDecimalVal(qbSalesOrderLineRet.Invoiced)
                        If qbSalesOrderLineRet.ORRate IsNot Nothing Then
                            freeformRet.Rate = QBGetDecimalVal(qbSalesOrderLineRet.ORRate.Rate)
                            freeformRet.RatePercent = QBGetDecimalVal(qbSalesOrderLineRet.ORRate.RatePercent)
                        End If
                        If qbSalesOrderLineRet.UnitOfMeasure IsNot Nothing Then
                            freeformRet.UOM = QBGetStringVal(qbSalesOrderLineRet.UnitOfMeasure, 0)
                        End If
                        If qbSalesOrderLineRet.OverrideUOMSetRef IsNot Nothing Then
                            freeformRet.UOMSetFullName = QBGetStringVal(qbSalesOrderLineRet.OverrideUOMSetRef.FullName, 0)
                            freeformRet.UOMSetListID = QBGetStringVal(qbSalesOrderLineRet.OverrideUOMSetRef.ListID, 0)
                        End If
                        If qbSalesOrderLineRet.ClassRef IsNot Nothing Then
                            freeformRet.ClassFullName = QBGetStringVal(qbSalesOrderLineRet.ClassRef.FullName, 0)
                            freeformRet.ClassListID = QBGetStringVal(qbSalesOrderLineRet.ClassRef.ListID, 0)
                        End If
                        freeformRet.InvoiceLineSeqNo = CType(linklineno, Integer)
                        freeformRet.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))
                        ' As for group children, a failure reading Other1 or Other2 is ignored and
                        ' the item line is still kept.
                        Try
                            freeformRet.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                            freeformRet.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(qbSalesOrderLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                        Catch ex As Exception
                        End Try

                        ' The item is appended before its custom fields, which are keyed by this
                        ' line's TxnLineID.
                        pSalesOrderLineFromQBLO.Add(freeformRet)
                        If qbSalesOrderLineRet.DataExtRetList IsNot Nothing Then
                            If qbSalesOrderLineRet.DataExtRetList.Count > 0 Then
                                Dim i2 As Int16 = 0
                                Dim qbCustomField As IDataExtRet
                                For i2 = 0 To qbSalesOrderLineRet.DataExtRetList.Count - 1 Step 1
                                    qbCustomField = qbSalesOrderLineRet.DataExtRetList.GetAt(i2)
                                    freeformCustomFieldRet = New RALRIREN.SalesOrderLineCustomFieldFromQB
                                    freeformCustomFieldRet.CompanyID = MelvotorITSync.MyCompanyId
                                    freeformCustomFieldRet.SalesOrderLineTxnHeaderID = freeformRet.TxnHeaderID
                                    freeformCustomFieldRet.SalesOrderLineTxnLineID = freeformRet.TxnLineID
                                    freeformCustomFieldRet.CreatedDT = freeformRet.CreatedDT
                                    freeformCustomFieldRet.ModifiedDT = freeformRet.ModifiedDT
                                    freeformCustomFieldRet.DataExtName = QBGetStringVal(qbCustomField.DataExtName, 0)
                                    freeformCustomFieldRet.DataExtValue = QBGetStringVal(qbCustomField.DataExtValue, 200)
                                    freeformCustomFieldRet.DataExtType = QBGetStringVal(qbCustomField.DataExtType, 0)
                                    If freeformCustomFieldRet IsNot Nothing Then
                                        pSalesOrderLineCustomFieldFromQBLO.Add(freeformCustomFieldRet)
                                        If intLogVerbosity >= eLogVerbosity.Debug Then
                                            fnDebug("add SalesOrderlinecustomfield " & freeformCustomFieldRet.SalesOrderLineTxnHeaderID & "/" & freeformCustomFieldRet.SalesOrderLineTxnLineID & " " &
                                                freeformCustomFieldRet.DataExtName.ToString & " " & freeformCustomFieldRet.DataExtValue.ToString,
                                                5, False, True, False, False, False, False, 3000000)
                                        End If
                                    End If
                                Next
                            End If
                        End If

                    End If
                Next

                ' These are overwritten for each completed order, so after the loop they hold the
                ' EditSequence and TxnID of the last order that reached this point.
                pOutEditSequence = qbSOfromQB.EditSequence.GetValue
                pOutListID = qbSOfromQB.TxnID.GetValue

                ' Marks this order as finished. The check after the loop reads only this value, so
                ' one finished order is enough for a True result even when later orders were
                ' skipped for having no lines.
                pOutReason = "success"
                ' win message loop not available in scheduler/service so all threads have to quit on their own 2-12-15
                Application.DoEvents()
                ' Cancel is honored only between orders: the current order has already been added
                ' in full, and later orders are not read.
                If MelvotorITSync.bStop Then
                    bGetError = False 'normal exit
                    RetB = eRetB.Canceled
                    pOutReason = "Populate SalesOrders: User canceled sync"
                    ' Leaving the Try through GoTo still runs Finally, so the exit logs are
                    ' written before ExitProc returns the False set just above.
                    GoTo ExitProc
                End If

            Next iSalesOrderList

            ' Success means the last value written to pOutReason is "success". If every order was
            ' skipped for having no lines, the value is still the caller's starting text, so the
            ' result is False.
            bGetError = pOutReason.ToLower = "success"
            ' The reason is cleared on success, so a True result returns an empty pOutReason; only
            ' a failure gets the message below.
            pOutReason = ""
            If Not bGetError Then
                pOutReason = "Populating RALRIREN SalesOrder info from QB data failed " & sBuild
            End If
        Catch ex As Exception
            ' bGetError is still True when a section throws, so the message reads "Err=True"
            ' followed by the section text that was already built up in pOutReason.
            pOutReason = "Populate RALRIREN SalesOrder Info Err=" & CType(bGetError, String) & " " & pOutReason
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a",
                         If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
            Catch
            End Try
            ' Returning from inside Catch still runs Finally, so the failure is logged before the
            ' caller gets False.
            Return False ' bad news cannot get all the data - fatal
        Finally
            ' Runs on every exit path, whether empty input, success, cancel or exception, and logs
            ' the final result and reason.
            fnDebug("Populate SalesOrders Exit " & CType(bGetError, String) & " " & pOutReason & sBuild, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate SalesOrders " & sBuild, False, "", "", "", "", "", "", "Added")
        End Try

ExitProc:
        ' Reached after normal completion, after an early Exit Try and through the cancel GoTo.
        ' The Boolean is returned boxed, because the function is declared As Object.
        Return bGetError  ' tell calling code if we ran w/o error

    End Function

End Module
End Namespace
