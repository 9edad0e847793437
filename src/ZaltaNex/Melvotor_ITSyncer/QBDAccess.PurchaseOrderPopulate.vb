' Converts a list of QuickBooks purchase order results, read through the QBFC16 interop, into
' RALRIREN transfer objects and appends them to four caller-supplied lists: headers, header custom
' fields, lines and line custom fields. For each order that has a line list, header fields are
' copied in separate guarded sections that rethrow with context, then header custom fields are
' read, then each line is flattened. A plain line becomes one "Item" row, and a group becomes a
' "GroupHeader" row, one "GroupItem" row per member and a closing "GroupFooter" row. Counters and
' group values are held in locals that are reset as each order or group starts. After each order,
' pending UI messages run and the shared stop flag is checked so the user can cancel. The Finally
' block logs every exit, and the result is True only when the final reason reads "success" or when
' no orders are passed in.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web
Imports System.Windows.Forms

Imports Interop.QBFC16

Imports ZaltaNex.Common
Imports ZaltaNex.RALRIREN

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "POs"

    ''' <summary>
    ''' Reads every order in pPurchaseOrderRetList and appends rows to the four ByRef lists without
    ''' clearing them, so the caller must create the lists and rows accumulate across calls.
    ''' pTranType only appears in error text. On return, pOutReason is empty on success and holds a
    ''' message otherwise, and pOutListID and pOutEditSequence hold the TxnID and EditSequence of
    ''' the last order processed. On an exception the function returns False, and rows added before
    ''' the failure stay in the lists.
    ''' </summary>
    Private Function PopulateRALRIRENPurchaseOrderData(pTranType As String, pPurchaseOrderRetList As IPurchaseOrderRetList, pGetLinked As Boolean, ByRef pPurchaseOrderHeaderFromQBLO As List(Of PurchaseOrderHeaderFromQB) _
                                                   , ByRef pPurchaseOrderHeaderCustomFieldFromQBLO As List(Of PurchaseOrderHeaderCustomFieldFromQB), ByRef pPurchaseOrderLineFromQBLO As List(Of PurchaseOrderLineFromQB), ByRef pPurchaseOrderLineCustomFieldFromQBLO As List(Of PurchaseOrderLineCustomFieldFromQB),
                                                   Optional ByRef pOutReason As String = "", Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "")


        Dim xTraceMsg As String = ""
        Dim xResultInfo As String = ""
        ' Starts as True so that the early exit for an empty or missing list, which skips the
        ' result calculation near the end, still returns True.
        Dim xBoolRetBool As Boolean = True

        ' Numbers the top-level lines of one order, starting at 1. A group's header, member and
        ' footer rows all share the number given to the group, so this counts plain lines and
        ' groups, not rows.
        Dim xIntSubLineCounter As Integer = 0
        Dim vTxnID As String = ""
        Dim vVendListID As String = ""
        Dim vExpAcctListID As String = ""
        ' These group values are captured from the group header line and used again when the
        ' footer row is built after the member loop. Each new group overwrites them.
        Dim vGroupTotalAmount As Decimal = 0
        Dim vGroupSeqNo As Integer = 0
        Dim vGroupLineID As String = ""
        Dim vGroupDescription As String = ""
        Dim vGroupCreatedDT As Date
        Dim vGroupModifiedDT As Date


        ' Every Exit Try inside this block jumps to the Finally block and then to the final
        ' Return, which returns xBoolRetBool as it stands at that point.
        Try

            ' With no orders, pOutReason becomes "no PurchaseOrders" and Exit Try skips the
            ' success check. The function then returns True with that reason, and the lists are
            ' left unchanged.
            If pPurchaseOrderRetList Is Nothing OrElse pPurchaseOrderRetList.Count < 1 Then
                pOutReason = "no PurchaseOrders"
                Exit Try
            End If

            Dim counter As Integer
            ' Each order is handled on its own. An exception thrown while reading one order ends
            ' the whole loop through the outer Catch, so later orders are not read.
            For counter = 0 To pPurchaseOrderRetList.Count - 1
                Dim PurchaseOrderRet As IPurchaseOrderRet
                PurchaseOrderRet = pPurchaseOrderRetList.GetAt(counter)


                '   make sure there is at least one passing line
                If PurchaseOrderRet.ORPurchaseOrderLineRetList IsNot Nothing Then

                    ' The line counter restarts for each order, so the first top-level line of
                    ' every order gets POLineSeqNo 1.
                    xIntSubLineCounter = 0

                    ' A fresh header object per order. Later lines and custom fields copy its
                    ' TxnID and timestamps, so it must be filled before they are built.
                    Dim myPurchaseOrderHeaderFromQB As New PurchaseOrderHeaderFromQB

                    Try
                        ' Each text value has "&quot;" replaced by a double quote and is then
                        ' HTML-decoded. Most header and line text fields below get the same
                        ' treatment.
                        myPurchaseOrderHeaderFromQB.TxnID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.TxnID, 0).ToString.Replace("&quot;", """"))
                        ' Kept separately so each section's error text can name the order. If
                        ' reading TxnID itself fails, vTxnID still holds the previous order's
                        ' value, or "" for the first order.
                        vTxnID = myPurchaseOrderHeaderFromQB.TxnID

                        ' Every row built in this function takes its CompanyID from
                        ' MelvotorITSync.MyCompanyId. CreatedDT and ModifiedDT set here are copied
                        ' onto this order's custom fields and lines.
                        myPurchaseOrderHeaderFromQB.CompanyID = MelvotorITSync.MyCompanyId
                        myPurchaseOrderHeaderFromQB.CreatedDT = Convert.ToDateTime(PurchaseOrderRet.TimeCreated.GetValue())
                        myPurchaseOrderHeaderFromQB.ModifiedDT = Convert.ToDateTime(PurchaseOrderRet.TimeModified.GetValue())
                        myPurchaseOrderHeaderFromQB.VendorListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorRef.ListID, 0).ToString.Replace("&quot;", """"))
                        myPurchaseOrderHeaderFromQB.VendorName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorRef.FullName, 0).ToString.Replace("&quot;", """"))
                        myPurchaseOrderHeaderFromQB.TxnDate = Convert.ToDateTime(PurchaseOrderRet.TxnDate.GetValue())
                        myPurchaseOrderHeaderFromQB.TxnNumber = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.TxnNumber, 0).ToString.Replace("&quot;", """"))
                        myPurchaseOrderHeaderFromQB.RefNumber = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.RefNumber, 0).ToString.Replace("&quot;", """"))

                    Catch ex As Exception
                        xTraceMsg = " Exception creating general header info"
                        ' Each guarded section adds a section label, the order's TxnID and the Err
                        ' number and text to pOutReason. The new exception then carries that text
                        ' to the outer Catch.
                        pOutReason = pOutReason & "Get " & pTranType & " Create header general area - TxnID=" & vTxnID.ToString & " Err=" & Err.Number & " " & Err.Description

                        ' Appending the detail is wrapped in its own Try so that a failure while
                        ' reading the exception chain cannot replace the error being reported.
                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex2 As Exception
                            'do nothing
                        End Try

                        ' Rethrowing stops work on this order, and on all later ones. The outer
                        ' Catch builds the final reason from this message and returns False.
                        Throw New System.Exception(pOutReason)
                    End Try

                    Try
                        xTraceMsg = " next line is myPurchaseOrderHeaderFromQB.AppliedAmount = 0 Then"
                        ' TotalAmount is read in its own guarded section, so a failure here is
                        ' reported under the financials label rather than the general header
                        ' label.
                        myPurchaseOrderHeaderFromQB.TotalAmount = QBGetDecimalVal(PurchaseOrderRet.TotalAmount)

                    Catch ex As Exception
                        xTraceMsg = " exception in  myPurchaseOrderHeaderFromQB.AppliedAmount = 0 Then"
                        pOutReason = pOutReason & "Error when Initializing header financials area - TxnID=" & vTxnID.ToString & " Err=" & Err.Number & " " & Err.Description

                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex2 As Exception
                            'do nothing
                        End Try

                        Throw New System.Exception(pOutReason)
                    End Try

                    Try
                        xTraceMsg = " PurchaseOrder PONumber"

                        xTraceMsg = " PurchaseOrder DueDate"
                        ' When the DueDate element is present, an empty string value stores
                        ' Nothing and any other value is converted to a date. When the element is
                        ' absent, DueDate keeps the object's default. ExpectedDate below follows
                        ' the same pattern.
                        If PurchaseOrderRet.DueDate IsNot Nothing Then myPurchaseOrderHeaderFromQB.DueDate = If(PurchaseOrderRet.DueDate.GetValue.ToString = "", CType(Nothing, Date?), Convert.ToDateTime(PurchaseOrderRet.DueDate.GetValue.ToString))

                        xTraceMsg = " PurchaseOrder ShipDate"
                        If PurchaseOrderRet.ExpectedDate IsNot Nothing Then myPurchaseOrderHeaderFromQB.ExpectedDate = If(PurchaseOrderRet.ExpectedDate.GetValue.ToString = "", CType(Nothing, Date?), Convert.ToDateTime(PurchaseOrderRet.ExpectedDate.GetValue.ToString))

                        xTraceMsg = " PurchaseOrder TermsRef"
                        ' Reference fields are set to empty strings when QuickBooks omits the
                        ' reference, so the name and ListID are never left unset. ShipMethodRef,
                        ' ClassRef and SalesTaxCodeRef use the same pattern.
                        If PurchaseOrderRet.TermsRef Is Nothing Then
                            myPurchaseOrderHeaderFromQB.TermsRefFullName = ""
                            myPurchaseOrderHeaderFromQB.TermsRefListID = ""
                        Else
                            myPurchaseOrderHeaderFromQB.TermsRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.TermsRef.FullName, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.TermsRefListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.TermsRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If

                        xTraceMsg = " PurchaseOrder IsFullyInvoiced"
                        ' IsFullyReceived and IsManuallyClosed are read with GetValue and no
                        ' Nothing check. If either element is missing, the exception goes to this
                        ' section's Catch and the order is abandoned.
                        myPurchaseOrderHeaderFromQB.IsFullyReceived = Convert.ToBoolean(PurchaseOrderRet.IsFullyReceived.GetValue())

                        xTraceMsg = " PurchaseOrder IsPending"
                        myPurchaseOrderHeaderFromQB.IsManuallyClosed = Convert.ToBoolean(PurchaseOrderRet.IsManuallyClosed.GetValue())


                        xTraceMsg = " PurchaseOrder ShipMethodRef"
                        If PurchaseOrderRet.ShipMethodRef Is Nothing Then
                            myPurchaseOrderHeaderFromQB.ShipMethodRefFullName = ""
                            myPurchaseOrderHeaderFromQB.ShipMethodRefListID = ""
                        Else
                            myPurchaseOrderHeaderFromQB.ShipMethodRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipMethodRef.FullName, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipMethodRefListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipMethodRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If

                        xTraceMsg = " PurchaseOrder ClassRef"
                        If PurchaseOrderRet.ClassRef Is Nothing Then
                            myPurchaseOrderHeaderFromQB.ClassFullName = ""
                            myPurchaseOrderHeaderFromQB.ClassListID = ""
                        Else
                            myPurchaseOrderHeaderFromQB.ClassFullName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ClassRef.FullName, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ClassListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ClassRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If

                    Catch ex As Exception
                        ' The trace text still names the last step that started, so prefixing it
                        ' marks which field was being read when the exception occurred.
                        xTraceMsg = " Exception " & xTraceMsg
                        pOutReason = pOutReason & "Get " & pTranType & " - Create header type specific info - TxnID=" & vTxnID.ToString & " Err=" & Err.Number & " " & Err.Description

                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex2 As Exception
                            'do nothing
                        End Try

                        Throw New System.Exception(pOutReason)
                    End Try


                    Try
                        xTraceMsg = " next line is myPurchaseOrderHeaderFromQB.VendorMsg = blah blah blah"
                        ' A missing vendor message becomes an empty string. Otherwise it is
                        ' decoded like the other text fields.
                        If PurchaseOrderRet.VendorMsg Is Nothing Then myPurchaseOrderHeaderFromQB.VendorMessage = "" Else myPurchaseOrderHeaderFromQB.VendorMessage = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorMsg, 0).ToString.Replace("&quot;", """"))

                        ' Every header produced here is marked "Active". No value from QuickBooks
                        ' affects this field.
                        myPurchaseOrderHeaderFromQB.Status = "Active"

                        myPurchaseOrderHeaderFromQB.FOB = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.FOB, 0).ToString.Replace("&quot;", """"))

                        If PurchaseOrderRet.SalesTaxCodeRef Is Nothing Then
                            myPurchaseOrderHeaderFromQB.SalesTaxCodeName = ""
                            myPurchaseOrderHeaderFromQB.SalesTaxCodeListID = ""
                        Else
                            myPurchaseOrderHeaderFromQB.SalesTaxCodeName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.SalesTaxCodeRef.FullName, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.SalesTaxCodeListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.SalesTaxCodeRef.ListID, 0).ToString.Replace("&quot;", """"))
                        End If

                        myPurchaseOrderHeaderFromQB.Memo = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.Memo, 0).ToString.Replace("&quot;", """"))

                    Catch ex As Exception
                        ' Unlike the other sections, this Catch does not update xTraceMsg. It only
                        ' adds its label and the exception detail to pOutReason before rethrowing.
                        pOutReason = pOutReason & "Get " & pTranType & " Create header other general info area - TxnID=" & vTxnID.ToString & " Err=" & Err.Number & " " & Err.Description

                        Try
                            pOutReason = pOutReason & ".  Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex2 As Exception
                            'do nothing
                        End Try

                        Throw New System.Exception(pOutReason)
                    End Try


                    Try
                        xTraceMsg = " in bill/ship address block"
                        ' Vendor and ship-to addresses are handled as whole blocks. When an
                        ' address element is absent, all ten of its fields become empty strings.
                        ' When it is present, each part is decoded on its own.
                        If PurchaseOrderRet.VendorAddress Is Nothing Then
                            myPurchaseOrderHeaderFromQB.VendorAddr1 = ""
                            myPurchaseOrderHeaderFromQB.VendorAddr2 = ""
                            myPurchaseOrderHeaderFromQB.VendorAddr3 = ""
                            myPurchaseOrderHeaderFromQB.VendorAddr4 = ""
                            myPurchaseOrderHeaderFromQB.VendorAddr5 = ""
                            myPurchaseOrderHeaderFromQB.VendorCity = ""
                            myPurchaseOrderHeaderFromQB.VendorState = ""
                            myPurchaseOrderHeaderFromQB.VendorPostalCode = ""
                            myPurchaseOrderHeaderFromQB.VendorCountry = ""
                            myPurchaseOrderHeaderFromQB.VendorNote = ""
                        Else
                            myPurchaseOrderHeaderFromQB.VendorAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorCity = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.City, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorState = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.State, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorCountry = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Country, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.VendorNote = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.VendorAddress.Note, 0).ToString.Replace("&quot;", """"))
                        End If

                        If PurchaseOrderRet.ShipAddress Is Nothing Then
                            myPurchaseOrderHeaderFromQB.ShipToAddr1 = ""
                            myPurchaseOrderHeaderFromQB.ShipToAddr2 = ""
                            myPurchaseOrderHeaderFromQB.ShipToAddr3 = ""
                            myPurchaseOrderHeaderFromQB.ShipToAddr4 = ""
                            myPurchaseOrderHeaderFromQB.ShipToAddr5 = ""
                            myPurchaseOrderHeaderFromQB.ShipToCity = ""
                            myPurchaseOrderHeaderFromQB.ShipToState = ""
                            myPurchaseOrderHeaderFromQB.ShipToPostalCode = ""
                            myPurchaseOrderHeaderFromQB.ShipToCountry = ""
                            myPurchaseOrderHeaderFromQB.ShipToNote = ""
                        Else
                            myPurchaseOrderHeaderFromQB.ShipToAddr1 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Addr1, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToAddr2 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Addr2, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToAddr3 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Addr3, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToAddr4 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Addr4, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToAddr5 = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Addr5, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToCity = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.City, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToState = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.State, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToPostalCode = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToCountry = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Country, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderHeaderFromQB.ShipToNote = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderRet.ShipAddress.Note, 0).ToString.Replace("&quot;", """"))
                        End If
                    Catch ex As Exception
                        ' Both address blocks share this single Catch, so the reason text does not
                        ' say which of the two addresses failed.
                        xTraceMsg = " exception in bill/ship address block"
                        pOutReason = pOutReason & "Get " & pTranType & " Create header bill to and ship to area - TxnID=" & vTxnID.ToString & " Err=" & Err.Number & " " & Err.Description

                        Try
                            pOutReason = pOutReason & ".   Message: " & ex.Message
                            pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                            pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                        Catch ex2 As Exception
                            'do nothing
                        End Try

                        Throw New System.Exception(pOutReason)
                    End Try


                    If myPurchaseOrderHeaderFromQB Is Nothing AndAlso RetB = eRetB.Canceled Then
                        Continue For
                    End If

                    ' The header is added before its custom fields and lines. If a line later
                    ' throws, the header is still in the caller's list, even though its lines are
                    ' incomplete.
                    pPurchaseOrderHeaderFromQBLO.Add(myPurchaseOrderHeaderFromQB)

                    ' Header custom fields are linked to the order by TxnID and take the header's
                    ' timestamps. Both the Nothing check and the Count check must pass before any
                    ' field is read.
                    If PurchaseOrderRet.DataExtRetList IsNot Nothing Then
                        If PurchaseOrderRet.DataExtRetList.Count > 0 Then
                            Dim idx2 As Int16 = 0

                            For idx2 = 0 To CType(PurchaseOrderRet.DataExtRetList.Count - 1, Int16)
                                Dim dataExtRet As IDataExtRet
                                dataExtRet = PurchaseOrderRet.DataExtRetList.GetAt(idx2)

                                Dim myPurchaseOrderHeaderCustomFieldFromQB As New PurchaseOrderHeaderCustomFieldFromQB
                                myPurchaseOrderHeaderCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                myPurchaseOrderHeaderCustomFieldFromQB.PurchaseOrderHeaderTxnID = myPurchaseOrderHeaderFromQB.TxnID
                                myPurchaseOrderHeaderCustomFieldFromQB.CreatedDT = myPurchaseOrderHeaderFromQB.CreatedDT
                                myPurchaseOrderHeaderCustomFieldFromQB.ModifiedDT = myPurchaseOrderHeaderFromQB.ModifiedDT

                                ' DataExtName and DataExtType use a second argument of 0 and
                                ' DataExtValue uses 200, the same split used for line custom
                                ' fields below.
                                myPurchaseOrderHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(dataExtRet.DataExtName, 0)
                                ' Custom field name, value and type are stored without the
                                ' "&quot;" replacement and HTML decoding applied to header and
                                ' line text.
                                myPurchaseOrderHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(dataExtRet.DataExtValue, 200)
                                myPurchaseOrderHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(dataExtRet.DataExtType, 0)


                                If myPurchaseOrderHeaderCustomFieldFromQB Is Nothing Then
                                Else
                                    pPurchaseOrderHeaderCustomFieldFromQBLO.Add(myPurchaseOrderHeaderCustomFieldFromQB)
                                    ' The per-field debug message is built and written only when
                                    ' intLogVerbosity is at Debug or higher. At lower levels,
                                    ' custom fields are added without any log entry.
                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                        Dim xMsg As String = "add PurchaseOrdercustomfield " & myPurchaseOrderHeaderCustomFieldFromQB.PurchaseOrderHeaderTxnID & " " & myPurchaseOrderHeaderCustomFieldFromQB.DataExtName.ToString & " " & myPurchaseOrderHeaderCustomFieldFromQB.DataExtValue.ToString
                                        fnDebug(xMsg, 5, False, True, False, False, False, False, 3000000)
                                    End If
                                End If
                            Next
                        End If

                    End If


                    Dim j As Integer

                    ' Each entry is either a group or a single line, chosen by ortype. An entry of
                    ' any other ortype matches neither branch, produces no row and does not
                    ' advance the line counter.
                    For j = 0 To PurchaseOrderRet.ORPurchaseOrderLineRetList.Count - 1
                        Dim ORPurchaseOrderLineRet As IORPurchaseOrderLineRet
                        ORPurchaseOrderLineRet = PurchaseOrderRet.ORPurchaseOrderLineRetList.GetAt(j)

                        If ORPurchaseOrderLineRet.ortype = ENORPurchaseOrderLineRet.orpolrPurchaseOrderLineGroupRet Then

                            Dim PurchaseOrderLineGroupRet As IPurchaseOrderLineGroupRet = ORPurchaseOrderLineRet.PurchaseOrderLineGroupRet

                            Dim myPurchaseOrderLineFromQB As New PurchaseOrderLineFromQB
                            ' A group takes one top-level number for all its rows, and resets
                            ' vGroupSeqNo so its members are numbered from 1.
                            xIntSubLineCounter = xIntSubLineCounter + 1
                            vGroupSeqNo = 0
                            myPurchaseOrderLineFromQB.LineType = "GroupHeader"

                            myPurchaseOrderLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            myPurchaseOrderLineFromQB.CreatedDT = myPurchaseOrderHeaderFromQB.CreatedDT
                            myPurchaseOrderLineFromQB.ModifiedDT = myPurchaseOrderHeaderFromQB.ModifiedDT

                            myPurchaseOrderLineFromQB.TxnHeaderID = myPurchaseOrderHeaderFromQB.TxnID
                            ' Example: an order with a plain line, a two-member group and another
                            ' plain line gives Item 1; GroupHeader 2, GroupItems 2 and 2,
                            ' GroupFooter 2; then Item 3.
                            myPurchaseOrderLineFromQB.POLineSeqNo = xIntSubLineCounter

                            myPurchaseOrderLineFromQB.LineNumber = CStr(xIntSubLineCounter)

                            If PurchaseOrderLineGroupRet.ItemGroupRef IsNot Nothing Then
                                myPurchaseOrderLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderLineGroupRet.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", """"))
                                myPurchaseOrderLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderLineGroupRet.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", """"))
                            End If

                            ' Within a group, GroupDetailSeqNo is 0 for the header, 1 to n for the
                            ' members in QuickBooks order, and 999 for the footer. Ordering by
                            ' POLineSeqNo and then GroupDetailSeqNo therefore puts the header
                            ' first, the members next and the footer last.
                            myPurchaseOrderLineFromQB.GroupDetailSeqNo = 0

                            ' The group header row holds the quantity and item reference but no
                            ' LineTotal. The group's total amount goes onto the footer row through
                            ' vGroupTotalAmount.
                            myPurchaseOrderLineFromQB.QuantityOrdered = QBGetDecimalVal(PurchaseOrderLineGroupRet.Quantity)

                            myPurchaseOrderLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", """"))

                            ' The footer gets its own line ID made from the group's trimmed
                            ' TxnLineID plus "-GF", so a group line "ABC " gives a footer ID
                            ' "ABC-GF". This keeps the footer's ID different from the header's.
                            vGroupLineID = myPurchaseOrderLineFromQB.TxnLineID.Trim & "-GF"
                            vGroupDescription = HttpUtility.HtmlDecode(QBGetStringVal(PurchaseOrderLineGroupRet.Desc, 0).ToString.Replace("&quot;", """"))
                            vGroupTotalAmount = QBGetDecimalVal(PurchaseOrderLineGroupRet.TotalAmount)
                            vExpAcctListID = myPurchaseOrderLineFromQB.ItemRefListID
                            ' These timestamps come from the group header row, which copied them
                            ' from the order header. The footer therefore carries the order's
                            ' created and modified times.
                            vGroupCreatedDT = myPurchaseOrderLineFromQB.CreatedDT
                            vGroupModifiedDT = myPurchaseOrderLineFromQB.ModifiedDT

                            ' The header row is added before the member rows, so in the caller's
                            ' list the group rows appear in header, members, footer order.
                            pPurchaseOrderLineFromQBLO.Add(myPurchaseOrderLineFromQB)

                            ' Custom fields on the group itself are linked to the group header row
                            ' through its TxnHeaderID and TxnLineID. Each member's own custom
                            ' fields are read separately below.
                            If PurchaseOrderLineGroupRet.DataExtRetList IsNot Nothing Then
                                If PurchaseOrderLineGroupRet.DataExtRetList.Count > 0 Then
                                    Dim idx2 As Int16 = 0

                                    For idx2 = 0 To CType(PurchaseOrderLineGroupRet.DataExtRetList.Count - 1, Int16)
                                        Dim dataExtRet As IDataExtRet
                                        dataExtRet = PurchaseOrderLineGroupRet.DataExtRetList.GetAt(idx2)

                                        Dim myPurchaseOrderLineCustomFieldFromQB As New PurchaseOrderLineCustomFieldFromQB

                                        myPurchaseOrderLineCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                        myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID = myPurchaseOrderLineFromQB.TxnHeaderID
                                        myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID = myPurchaseOrderLineFromQB.TxnLineID
                                        myPurchaseOrderLineCustomFieldFromQB.CreatedDT = myPurchaseOrderLineFromQB.CreatedDT
                                        myPurchaseOrderLineCustomFieldFromQB.ModifiedDT = myPurchaseOrderLineFromQB.ModifiedDT

                                        myPurchaseOrderLineCustomFieldFromQB.DataExtName = QBGetStringVal(dataExtRet.DataExtName, 0)
                                        myPurchaseOrderLineCustomFieldFromQB.DataExtValue = QBGetStringVal(dataExtRet.DataExtValue, 200)
                                        myPurchaseOrderLineCustomFieldFromQB.DataExtType = QBGetStringVal(dataExtRet.DataExtType, 0)

                                        If myPurchaseOrderLineCustomFieldFromQB Is Nothing Then
                                        Else
                                            pPurchaseOrderLineCustomFieldFromQBLO.Add(myPurchaseOrderLineCustomFieldFromQB)
                                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                                Dim xMsg As String = "add PurchaseOrderlinecustomfield " & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID & "/" & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtName.ToString & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtValue.ToString
                                                fnDebug(xMsg, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        End If
                                    Next
                                End If
                            End If

                            '  done with group Section

                            If PurchaseOrderLineGroupRet.PurchaseOrderLineRetList Is Nothing Then
                            Else

                                Dim z As Integer
                                Dim pPurchaseOrderLineRet As IPurchaseOrderLineRet

                                ' Each member of the group becomes a "GroupItem" row. When the
                                ' member list is Nothing, no member rows are made, but the header
                                ' and footer rows are still produced.
                                For z = 0 To PurchaseOrderLineGroupRet.PurchaseOrderLineRetList.Count - 1

                                    pPurchaseOrderLineRet = PurchaseOrderLineGroupRet.PurchaseOrderLineRetList.GetAt(z)

                                    ' The same variable is reused for each member and then for the
                                    ' footer. Each row is added to the list before the variable is
                                    ' replaced, so no earlier row is changed.
                                    myPurchaseOrderLineFromQB = New PurchaseOrderLineFromQB
                                    vGroupSeqNo = vGroupSeqNo + 1
                                    myPurchaseOrderLineFromQB.LineType = "GroupItem"
                                    myPurchaseOrderLineFromQB.GroupDetailSeqNo = vGroupSeqNo

                                    myPurchaseOrderLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                    myPurchaseOrderLineFromQB.CreatedDT = myPurchaseOrderHeaderFromQB.CreatedDT
                                    myPurchaseOrderLineFromQB.ModifiedDT = myPurchaseOrderHeaderFromQB.ModifiedDT

                                    myPurchaseOrderLineFromQB.TxnHeaderID = myPurchaseOrderHeaderFromQB.TxnID

                                    If pPurchaseOrderLineRet.ItemRef IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                        myPurchaseOrderLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                                    End If

                                    ' A missing manufacturer part number is stored as an empty
                                    ' string rather than left unset.
                                    If pPurchaseOrderLineRet.ManufacturerPartNumber IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.VendorPartNumber = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ManufacturerPartNumber, 0).ToString.Replace("&quot;", """"))
                                    Else
                                        myPurchaseOrderLineFromQB.VendorPartNumber = ""
                                    End If

                                    myPurchaseOrderLineFromQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Desc, 0).ToString.Replace("&quot;", """"))

                                    ' LineTotal, QuantityOrdered and QuantityReceived are passed
                                    ' to QBGetDecimalVal without a Nothing check. Rate is only
                                    ' read when present, so it keeps the object's default when
                                    ' absent.
                                    myPurchaseOrderLineFromQB.LineTotal = QBGetDecimalVal(pPurchaseOrderLineRet.Amount)

                                    myPurchaseOrderLineFromQB.QuantityOrdered = QBGetDecimalVal(pPurchaseOrderLineRet.Quantity)
                                    myPurchaseOrderLineFromQB.QuantityReceived = QBGetDecimalVal(pPurchaseOrderLineRet.ReceivedQuantity)

                                    If pPurchaseOrderLineRet.Rate IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.Rate = QBGetDecimalVal(pPurchaseOrderLineRet.Rate)
                                    End If

                                    ' For group members, an override unit-of-measure set, when
                                    ' present, replaces the plain unit of measure. For example,
                                    ' with both "Each" and an override set named "Case", UOM ends
                                    ' as "Case".
                                    If pPurchaseOrderLineRet.UnitOfMeasure IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.UOM = QBGetStringVal(pPurchaseOrderLineRet.UnitOfMeasure, 0)
                                    End If

                                    If pPurchaseOrderLineRet.OverrideUOMSetRef IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.UOM = QBGetStringVal(pPurchaseOrderLineRet.OverrideUOMSetRef.FullName, 0)
                                    End If

                                    ' Class names and ListIDs on lines are stored as
                                    ' QBGetStringVal returns them, without the quote replacement
                                    ' and HTML decoding used for header text.
                                    If pPurchaseOrderLineRet.ClassRef IsNot Nothing Then
                                        myPurchaseOrderLineFromQB.ClassFullName = QBGetStringVal(pPurchaseOrderLineRet.ClassRef.FullName, 0)
                                        myPurchaseOrderLineFromQB.ClassListID = QBGetStringVal(pPurchaseOrderLineRet.ClassRef.ListID, 0)
                                    End If

                                    ' Members carry the group's top-level number, not one of their
                                    ' own. Their position inside the group is held in
                                    ' GroupDetailSeqNo.
                                    myPurchaseOrderLineFromQB.POLineSeqNo = xIntSubLineCounter
                                    myPurchaseOrderLineFromQB.LineNumber = CStr(xIntSubLineCounter)

                                    ' IsManuallyClosed is read without a Nothing check, and this
                                    ' part of the loop has no section Try. A failure here goes
                                    ' straight to the outer Catch, and the function returns False.
                                    myPurchaseOrderLineFromQB.IsManuallyClosed = Convert.ToBoolean(pPurchaseOrderLineRet.IsManuallyClosed.GetValue())

                                    myPurchaseOrderLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))

                                    ' Errors reading Other1 or Other2 are ignored, so either field
                                    ' may keep its default while the rest of the row is still
                                    ' added.
                                    Try
                                        myPurchaseOrderLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                                        myPurchaseOrderLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                                    Catch ex As Exception
                                        'do nothing
                                    End Try

                                    ' The member row is added before its custom fields are read,
                                    ' matching the order used for headers.
                                    pPurchaseOrderLineFromQBLO.Add(myPurchaseOrderLineFromQB)

                                    If pPurchaseOrderLineRet.DataExtRetList IsNot Nothing Then
                                        If pPurchaseOrderLineRet.DataExtRetList.Count > 0 Then
                                            Dim idx2 As Int16 = 0

                                            For idx2 = 0 To CType(pPurchaseOrderLineRet.DataExtRetList.Count - 1, Int16)
                                                Dim dataExtRet As IDataExtRet
                                                dataExtRet = pPurchaseOrderLineRet.DataExtRetList.GetAt(idx2)

                                                Dim myPurchaseOrderLineCustomFieldFromQB As New PurchaseOrderLineCustomFieldFromQB

                                                myPurchaseOrderLineCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                                myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID = myPurchaseOrderLineFromQB.TxnHeaderID
                                                myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID = myPurchaseOrderLineFromQB.TxnLineID
                                                myPurchaseOrderLineCustomFieldFromQB.CreatedDT = myPurchaseOrderLineFromQB.CreatedDT
                                                myPurchaseOrderLineCustomFieldFromQB.ModifiedDT = myPurchaseOrderLineFromQB.ModifiedDT

                                                myPurchaseOrderLineCustomFieldFromQB.DataExtName = QBGetStringVal(dataExtRet.DataExtName, 0)
                                                myPurchaseOrderLineCustomFieldFromQB.DataExtValue = QBGetStringVal(dataExtRet.DataExtValue, 200)
                                                myPurchaseOrderLineCustomFieldFromQB.DataExtType = QBGetStringVal(dataExtRet.DataExtType, 0)

                                                If myPurchaseOrderLineCustomFieldFromQB Is Nothing Then
                                                Else
                                                    pPurchaseOrderLineCustomFieldFromQBLO.Add(myPurchaseOrderLineCustomFieldFromQB)
                                                    If intLogVerbosity >= eLogVerbosity.Debug Then
                                                        Dim xMsg As String = "add PurchaseOrderlinecustomfield " & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID & "/" & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtName.ToString & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtValue.ToString
                                                        fnDebug(xMsg, 5, False, True, False, False, False, False, 3000000)
                                                    End If
                                                End If
                                            Next
                                        End If
                                    End If

                                    '  Done with group item

                                Next z
                            End If
                            '  add group footer
                            xTraceMsg = "create group footer"
                            ' One footer per group is always built once the group's member list
                            ' has been handled. It takes its text, total, line ID and timestamps
                            ' from the values saved when the group header was read.
                            myPurchaseOrderLineFromQB = New PurchaseOrderLineFromQB
                            myPurchaseOrderLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            myPurchaseOrderLineFromQB.LineType = "GroupFooter"
                            myPurchaseOrderLineFromQB.GroupDetailSeqNo = 999
                            ' The footer's TxnHeaderID is read straight from the order's TxnID
                            ' without the quote replacement and HTML decoding applied to the
                            ' TxnHeaderID of the other rows.
                            myPurchaseOrderLineFromQB.TxnHeaderID = QBGetStringVal(PurchaseOrderRet.TxnID, 0)
                            myPurchaseOrderLineFromQB.TxnLineID = vGroupLineID
                            myPurchaseOrderLineFromQB.Description = vGroupDescription
                            myPurchaseOrderLineFromQB.LineTotal = vGroupTotalAmount
                            myPurchaseOrderLineFromQB.CreatedDT = vGroupCreatedDT
                            myPurchaseOrderLineFromQB.ModifiedDT = vGroupModifiedDT
                            ' The footer shares the group's top-level number. Its 999
                            ' GroupDetailSeqNo is what places it after the members.
                            myPurchaseOrderLineFromQB.POLineSeqNo = xIntSubLineCounter
                            myPurchaseOrderLineFromQB.LineNumber = CStr(xIntSubLineCounter)
                            pPurchaseOrderLineFromQBLO.Add(myPurchaseOrderLineFromQB)


                        ElseIf ORPurchaseOrderLineRet.ortype = ENORPurchaseOrderLineRet.orpolrPurchaseOrderLineRet Then
                            Dim pPurchaseOrderLineRet As IPurchaseOrderLineRet
                            ' A plain line gets its own top-level number. Its fields are filled
                            ' the same way as group members, except for the differences noted
                            ' below.
                            pPurchaseOrderLineRet = ORPurchaseOrderLineRet.PurchaseOrderLineRet

                            Dim myPurchaseOrderLineFromQB As New PurchaseOrderLineFromQB()
                            xIntSubLineCounter = xIntSubLineCounter + 1

                            ' Plain lines have no GroupDetailSeqNo assignment, so that field keeps
                            ' the object's default.
                            myPurchaseOrderLineFromQB.LineType = "Item"

                            myPurchaseOrderLineFromQB.CompanyID = MelvotorITSync.MyCompanyId
                            myPurchaseOrderLineFromQB.CreatedDT = myPurchaseOrderHeaderFromQB.CreatedDT
                            myPurchaseOrderLineFromQB.ModifiedDT = myPurchaseOrderHeaderFromQB.ModifiedDT

                            myPurchaseOrderLineFromQB.TxnHeaderID = myPurchaseOrderHeaderFromQB.TxnID

                            If pPurchaseOrderLineRet.ItemRef IsNot Nothing Then
                                myPurchaseOrderLineFromQB.ItemRefFullName = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """"))
                                myPurchaseOrderLineFromQB.ItemRefListID = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """"))
                            End If

                            myPurchaseOrderLineFromQB.Description = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Desc, 0).ToString.Replace("&quot;", """"))
                            myPurchaseOrderLineFromQB.LineTotal = QBGetDecimalVal(pPurchaseOrderLineRet.Amount)

                            myPurchaseOrderLineFromQB.QuantityOrdered = QBGetDecimalVal(pPurchaseOrderLineRet.Quantity)
                            myPurchaseOrderLineFromQB.QuantityReceived = QBGetDecimalVal(pPurchaseOrderLineRet.ReceivedQuantity)

                            If pPurchaseOrderLineRet.ManufacturerPartNumber IsNot Nothing Then
                                myPurchaseOrderLineFromQB.VendorPartNumber = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.ManufacturerPartNumber, 0).ToString.Replace("&quot;", """"))
                            Else
                                myPurchaseOrderLineFromQB.VendorPartNumber = ""
                            End If


                            If pPurchaseOrderLineRet.Rate IsNot Nothing Then
                                myPurchaseOrderLineFromQB.Rate = QBGetDecimalVal(pPurchaseOrderLineRet.Rate)
                            End If

                            ' For plain lines only UnitOfMeasure is read. The override set that
                            ' group members check is not read here.
                            If pPurchaseOrderLineRet.UnitOfMeasure IsNot Nothing Then
                                myPurchaseOrderLineFromQB.UOM = QBGetStringVal(pPurchaseOrderLineRet.UnitOfMeasure, 0)
                            End If

                            If pPurchaseOrderLineRet.ClassRef IsNot Nothing Then
                                myPurchaseOrderLineFromQB.ClassFullName = QBGetStringVal(pPurchaseOrderLineRet.ClassRef.FullName, 0)
                                myPurchaseOrderLineFromQB.ClassListID = QBGetStringVal(pPurchaseOrderLineRet.ClassRef.ListID, 0)
                            End If

                            myPurchaseOrderLineFromQB.POLineSeqNo = xIntSubLineCounter
                            myPurchaseOrderLineFromQB.LineNumber = CStr(xIntSubLineCounter)

                            myPurchaseOrderLineFromQB.TxnLineID = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.TxnLineID, 0).ToString.Replace("&quot;", """"))

                            ' As for group members, this read has no Nothing check, and a failure
                            ' ends the whole run through the outer Catch.
                            myPurchaseOrderLineFromQB.IsManuallyClosed = Convert.ToBoolean(pPurchaseOrderLineRet.IsManuallyClosed.GetValue())

                            Try
                                myPurchaseOrderLineFromQB.Other1 = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Other1, 0).ToString.Replace("&quot;", """"))
                                myPurchaseOrderLineFromQB.Other2 = HttpUtility.HtmlDecode(QBGetStringVal(pPurchaseOrderLineRet.Other2, 0).ToString.Replace("&quot;", """"))
                            Catch ex As Exception
                                'do nothing
                            End Try


                            ' The row is added before its custom fields. Those fields link to it
                            ' through the TxnHeaderID and TxnLineID set above.
                            pPurchaseOrderLineFromQBLO.Add(myPurchaseOrderLineFromQB)

                            If pPurchaseOrderLineRet.DataExtRetList IsNot Nothing Then
                                If pPurchaseOrderLineRet.DataExtRetList.Count > 0 Then
                                    Dim idx2 As Int16 = 0

                                    For idx2 = 0 To CType(pPurchaseOrderLineRet.DataExtRetList.Count - 1, Int16)
                                        Dim dataExtRet As IDataExtRet
                                        dataExtRet = pPurchaseOrderLineRet.DataExtRetList.GetAt(idx2)

                                        Dim myPurchaseOrderLineCustomFieldFromQB As New PurchaseOrderLineCustomFieldFromQB

                                        myPurchaseOrderLineCustomFieldFromQB.CompanyID = MelvotorITSync.MyCompanyId
                                        myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID = myPurchaseOrderLineFromQB.TxnHeaderID
                                        myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID = myPurchaseOrderLineFromQB.TxnLineID
                                        myPurchaseOrderLineCustomFieldFromQB.CreatedDT = myPurchaseOrderLineFromQB.CreatedDT
                                        myPurchaseOrderLineCustomFieldFromQB.ModifiedDT = myPurchaseOrderLineFromQB.ModifiedDT

                                        myPurchaseOrderLineCustomFieldFromQB.DataExtName = QBGetStringVal(dataExtRet.DataExtName, 0)
                                        myPurchaseOrderLineCustomFieldFromQB.DataExtValue = QBGetStringVal(dataExtRet.DataExtValue, 200)
                                        myPurchaseOrderLineCustomFieldFromQB.DataExtType = QBGetStringVal(dataExtRet.DataExtType, 0)

                                        If myPurchaseOrderLineCustomFieldFromQB Is Nothing Then
                                        Else
                                            pPurchaseOrderLineCustomFieldFromQBLO.Add(myPurchaseOrderLineCustomFieldFromQB)
                                            If intLogVerbosity >= eLogVerbosity.Debug Then
                                                Dim xMsg As String = "add PurchaseOrderlinecustomfield " & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnHeaderID & "/" & myPurchaseOrderLineCustomFieldFromQB.PurchaseOrderLineTxnLineID & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtName.ToString & " " & myPurchaseOrderLineCustomFieldFromQB.DataExtValue.ToString
                                                fnDebug(xMsg, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        '  done with specific line item

                    Next j
                Else
                    ' An order with no line list is skipped entirely. No rows are added, the
                    ' output values are not updated, and the cancel check below is not reached for
                    ' that order.
                    Continue For
                End If

                ' These outputs are overwritten by each order that has lines, so after the loop
                ' they describe the last such order.
                pOutEditSequence = PurchaseOrderRet.EditSequence.GetValue
                pOutListID = PurchaseOrderRet.TxnID.GetValue
                ' Marking "success" per order means one order with lines is enough for the final
                ' check to pass. A later order with no line list leaves this value unchanged.
                pOutReason = "success"

                ' DoEvents lets pending Windows Forms messages run, so a cancel request from the
                ' UI can set MelvotorITSync.bStop before the check below. Other UI event handlers
                ' can also run here, in the middle of the loop.
                System.Windows.Forms.Application.DoEvents()

                ' When the stop flag is set, the run ends before any further order is read and
                ' returns False with RetB set to Canceled. Rows already added stay in the lists.
                If MelvotorITSync.bStop = True Then
                    xBoolRetBool = False
                    RetB = eRetB.Canceled
                    pOutReason = "Populate PurchaseOrders: User canceled sync"
                    Exit Try
                End If
            Next

            ' Example: if every order lacks a line list and the caller passed in "", pOutReason is
            ' still "" here. xBoolRetBool becomes False and the failure text is set. After any
            ' successful order, the result is True and pOutReason is cleared.
            xBoolRetBool = pOutReason.ToLower = "success"
            pOutReason = ""
            ' xResultInfo is added to the failure text. It is never assigned in this function, so
            ' it adds the empty string it starts with.
            If Not xBoolRetBool Then pOutReason = "Populating RALRIREN PurchaseOrder info from QB data failed " + xResultInfo
        Catch ex As Exception
            ' pOutReason here already holds the section text carried by the rethrown exception.
            ' The exception's Message repeats it, and the inner exception detail follows.
            pOutReason = "Populate RALRIREN PurchaseOrder Info Err=" & xBoolRetBool & " " & pOutReason
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex2 As Exception
                'do nothing
            End Try

            ' The Finally block runs before this Return, so the failure is logged. The final
            ' Return below is not reached on this path.
            Return False
        Finally
            ' Runs on every exit: normal completion, empty input, cancel and exception. It writes
            ' the result and reason to the debug log.
            Dim xMsg As String = "Populate PurchaseOrders Exit " & xBoolRetBool & " " & pOutReason & xResultInfo
            fnDebug(xMsg, 5, False, True, False, False, False, False, 3000000)
            xMsg = "INFO" + vbTab + vbTab + vbTab + "Populate PurchaseOrders " + xResultInfo
            ' Also writes an INFO line to the error log on every exit, whatever the outcome.
            ErrorLogHandling.WriteLog(xMsg, False, "", "", "", "", "", "", "Added")
        End Try
        ' Reached after normal completion, the empty-input exit or a cancel. The exception path
        ' returns False from the Catch instead.
        Return xBoolRetBool
    End Function


#End Region

End Module
End Namespace
