' Turns the estimates in a QuickBooks query result into RALRIREN sales-transaction records for
' upload. For each estimate that has a line list, it appends to lists the caller passes in: one
' header record, its header custom fields, its line records and their custom fields. When asked,
' it also hands the estimate's linked transactions to PopulateRALRIRENLinkedTransactionData. Every
' record carries MyCompanyId and the estimate's created and modified times. Between estimates it
' lets the window process clicks and reads the shared bStop flag, so a Stop click ends the run
' with RetB set to Canceled.
#Region "Imports"
Imports System.Reflection
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Data.SqlClient
Imports System.Data
Imports System.Deployment.Application
Imports System.ServiceModel
Imports Interop.QBFC16
Imports ZaltaNex.Melvotor_ITSyncer.QBDAccess
Imports ZaltaNex.Melvotor_ITSyncer.MelvotorQBService
Imports ZaltaNex.Melvotor_ITSyncer.MelvotorService
Imports System.Web
Imports ZaltaNex.MelvotorQBInterface
Imports ZaltaNex.MelvotorInterface

#End Region

Namespace ZaltaNex.Melvotor_ITSyncer
' keep these lines in this order. Partial statement must follow namespace statement
Partial Module QBDAccess


#Region "   Sync Estimates"

#Region "       Populate RALRIREN Estimates"

    ''' <summary>
    ''' Returns a Boolean inside an Object. It is True when the list is empty, or when the run
    ''' reaches its end with pOutReason at "success". It is False on cancel or on any exception. The
    ''' five lists are only appended to, never cleared, so records already in them stay ahead of the
    ''' new ones. pTranType is copied into each header's TxnType, and pGetLinked switches
    ''' linked-transaction collection on. pOutListID and pOutEditSequence end up holding the values
    ''' of the last estimate that had lines.
    ''' </summary>
    Private Function PopulateRALRIRENEstimateData(ByVal pTranType As String, ByVal pEstimateRetList As Interop.QBFC16.IEstimateRetList,
                                   ByVal pGetLinked As Boolean,
                       ByRef pSalesTransactionHeaderFromQBLO As System.Collections.Generic.List(Of RALRIREN.SalesTransactionHeaderFromQB),
                       ByRef pSalesTransactionHeaderCustomFieldFromQBLO As System.Collections.Generic.List(Of RALRIREN.SalesTransactionHeaderCustomFieldFromQB),
                       ByRef pSalesTransactionLineFromQBLO As System.Collections.Generic.List(Of RALRIREN.SalesTransactionLineFromQB),
                       ByRef pSalesTransactionLineCustomFieldFromQBLO As System.Collections.Generic.List(Of RALRIREN.SalesTransactionLineCustomFieldFromQB),
                       ByRef pSalesTransactionLinkedTransactionFromQBLO As System.Collections.Generic.List(Of RALRIREN.SalesTransactionLinkedTransactionFromQB),
                       Optional ByRef pOutReason As String = "",
                       Optional ByRef pOutListID As String = "",
                       Optional ByRef pOutEditSequence As String = "") As Object


        Dim strMeth As String = ""
        Dim strErr = ""
        ' blnNoErrors starts True, so a Nothing or empty list leaves it True and the call returns
        ' True with pOutReason set to "no Estimates".
        Dim blnNoErrors As Boolean = True
        Dim mySalesTransactionHeaderFromQB As RALRIREN.SalesTransactionHeaderFromQB
        Dim mySalesTransactionHeaderCustomFieldFromQB As RALRIREN.SalesTransactionHeaderCustomFieldFromQB
        Dim mySalesTransactionLineFromQB As RALRIREN.SalesTransactionLineFromQB
        Dim mySalesTransactionLineCustomFieldFromQB As RALRIREN.SalesTransactionLineCustomFieldFromQB

        ' jj numbers the top-level lines of one estimate and ll numbers the items inside one
        ' group; both feed the sequence fields of the line records.
        Dim ii As Integer
        Dim jj As Integer
        Dim ll As Integer
        Dim nn As Integer
        Dim mm As Integer
        Dim strTxnID As String = ""
        Dim strGFTxnID As String = ""
        Dim strItemRefListID As String = ""
        Dim strEditSequence As String = ""
        Dim strListID As String = ""

        ' These three carry the group header's dates and the group's TotalAmount and Desc across
        ' the group-item loop to the group footer. They are needed because the line record
        ' variable is replaced for each group item.
        Dim dteSubTotalCreateTime As Date
        Dim dteSubTotalModifyTime As Date
        Dim decSubton As Decimal = 0

        Try

            ' A Nothing list and a zero Count are treated alike: no records are added, the out IDs
            ' are untouched and the result is True.
            If (pEstimateRetList Is Nothing OrElse pEstimateRetList.Count < 1) Then
                pOutReason = "no Estimates"
            Else

                ' Estimates are walked in the order QuickBooks returned them. The out IDs are
                ' overwritten on each pass, so only the last estimate with lines is left in them.
                For mm = 0 To pEstimateRetList.Count - 1
                    Dim myEstimateRet = pEstimateRetList.GetAt(mm)
                    ' An estimate without a line list produces nothing: no header, custom fields,
                    ' linked transactions or lines. It also skips the pOutReason, out ID and bStop
                    ' updates at the end of the loop body.
                    If (Not myEstimateRet.OREstimateLineRetList Is Nothing) Then

                        ' jj restarts at zero for each estimate, so InvoiceLineSeqNo counts from 1
                        ' within every estimate.
                        jj = 0

                        mySalesTransactionHeaderFromQB = New RALRIREN.SalesTransactionHeaderFromQB
                        ' Each header section sits in its own Try. On a failure, the section's
                        ' label, Err.Number and Err.Description, the message and up to two
                        ' inner-exception levels are appended to pOutReason. A new exception
                        ' carrying that text then goes to the outer Catch before the header has
                        ' been added to its list.
                        Try
                            mySalesTransactionHeaderFromQB.TxnType = pTranType
                            ' Text fields have "&quot;" replaced first and are then HTML-decoded
                            ' in one pass. For example, "Smith &amp; Sons" becomes "Smith & Sons".
                            mySalesTransactionHeaderFromQB.TxnID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.TxnID, 0).ToString.Replace("&quot;", ChrW(34)))
                            ' strTxnID is kept apart from the header record so that the failure
                            ' text of every later section can name the estimate.
                            strTxnID = mySalesTransactionHeaderFromQB.TxnID
                            mySalesTransactionHeaderFromQB.CompanyID = MyCompanyId
                            ' TimeCreated, TimeModified, CustomerRef and TxnDate are read without
                            ' a Nothing check. A missing one throws inside this general section
                            ' and ends the whole run, not just this estimate.
                            mySalesTransactionHeaderFromQB.CreatedDT = Convert.ToDateTime(myEstimateRet.TimeCreated.GetValue)
                            mySalesTransactionHeaderFromQB.ModifiedDT = Convert.ToDateTime(myEstimateRet.TimeModified.GetValue)
                            mySalesTransactionHeaderFromQB.CustomerListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.CustomerRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                            mySalesTransactionHeaderFromQB.TxnDate = Convert.ToDateTime(myEstimateRet.TxnDate.GetValue)
                            ' TxnNumber and RefNumber are decoded like the other text fields; both
                            ' are later passed to the linked-transaction call along with TxnID and
                            ' TxnDate.
                            mySalesTransactionHeaderFromQB.TxnNumber = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.TxnNumber, 0).ToString.Replace("&quot;", ChrW(34)))
                            mySalesTransactionHeaderFromQB.RefNumber = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.RefNumber, 0).ToString.Replace("&quot;", ChrW(34)))

                        Catch ex As Exception
                            strErr = " Exception creating general header info"
                            ' Inside a VB Catch block the Err object is filled from the caught
                            ' exception, so Err.Number and Err.Description describe the same
                            ' failure as ex.
                            pOutReason &= "Get " & pTranType & " Create header general area - TxnID=" & strTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                            Try
                                pOutReason &= ".   Message: " & ex.Message
                                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                            Catch exInner As Exception
                            End Try
                            Throw New Exception(pOutReason)
                        End Try

                        Try
                            strErr = " next line is mySalesTransactionHeaderFromQB.AppliedAmount = 0 Then"
                            ' TotalAmount is not read from the estimate but built here as
                            ' SalesTaxTotal plus SubTotal. For example, a subtotal of 100.00 and
                            ' tax of 8.25 give 108.25.
                            mySalesTransactionHeaderFromQB.SubTotal = QBGetDecimalVal(myEstimateRet.Subtotal) : mySalesTransactionHeaderFromQB.SalesTaxTotal = QBGetDecimalVal(myEstimateRet.SalesTaxTotal)
                            mySalesTransactionHeaderFromQB.TotalAmount = mySalesTransactionHeaderFromQB.SalesTaxTotal + mySalesTransactionHeaderFromQB.SubTotal

                        Catch ex As Exception
                            strErr = " exception in  mySalesTransactionHeaderFromQB.AppliedAmount = 0 Then"
                            pOutReason &= "Error when Initializing header financials area - TxnID=" & strTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                            Try
                                pOutReason &= ".   Message: " & ex.Message
                                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                            Catch exInner As Exception
                            End Try
                            Throw New Exception(pOutReason)
                        End Try

                        Try
                            strErr = " Estimate PONumber"
                            ' A missing PONumber becomes "" rather than staying unset, so the
                            ' header always carries a string here.
                            If (myEstimateRet.PONumber Is Nothing) Then
                                mySalesTransactionHeaderFromQB.PONumber = ""
                            Else
                                mySalesTransactionHeaderFromQB.PONumber = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.PONumber, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If

                            strErr = " Estimate DueDate"
                            ' With no DueDate element the field is not touched at all. With an
                            ' element whose value prints as "", it becomes Nothing. Otherwise the
                            ' printed value is parsed back with Convert.ToDateTime.
                            If (Not myEstimateRet.DueDate Is Nothing) Then
                                mySalesTransactionHeaderFromQB.DueDate = If(myEstimateRet.DueDate.GetValue.ToString = "", CType(Nothing, Date?), Convert.ToDateTime(myEstimateRet.DueDate.GetValue.ToString))
                            End If

                            strErr = " Estimate TermsRef"
                            ' Terms are set as a pair: both the name and the ListID become "" when
                            ' TermsRef is absent.
                            If (myEstimateRet.TermsRef Is Nothing) Then
                                mySalesTransactionHeaderFromQB.TermsRefFullName = "" : mySalesTransactionHeaderFromQB.TermsRefListID = ""
                            Else
                                mySalesTransactionHeaderFromQB.TermsRefFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.TermsRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.TermsRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.TermsRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If

                            ' Every estimate header gets a blank ship method and IsFinanceCharge
                            ' False; nothing is read from the estimate for these.
                            mySalesTransactionHeaderFromQB.ShipMethodRefFullName = "" : mySalesTransactionHeaderFromQB.ShipMethodRefListID = ""
                            strErr = " Estimate IsFinanceCharge"
                            mySalesTransactionHeaderFromQB.IsFinanceCharge = False

                        Catch ex As Exception
                            strErr = " Exception " & strErr
                            pOutReason &= "Get " & pTranType & " - Create header type specific info - TxnID=" & strTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                            Try
                                pOutReason &= ".   Message: " & ex.Message
                                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                            Catch exInner As Exception
                            End Try
                            Throw New Exception(pOutReason)
                        End Try

                        Try
                            strErr = " next line is mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                            If (myEstimateRet.CustomerMsgRef Is Nothing) Then
                                mySalesTransactionHeaderFromQB.CustomerMessageFullName = ""
                            Else
                                mySalesTransactionHeaderFromQB.CustomerMessageFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.CustomerMsgRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If
                            ' Status is set to "Active" for every estimate header regardless of
                            ' the QuickBooks data.
                            mySalesTransactionHeaderFromQB.Status = "Active"
                            mySalesTransactionHeaderFromQB.FOB = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.FOB, 0).ToString.Replace("&quot;", ChrW(34)))
                            ' Sales rep, like terms, is set as a pair, with both fields "" when
                            ' the reference is absent.
                            If (myEstimateRet.SalesRepRef Is Nothing) Then
                                mySalesTransactionHeaderFromQB.SalesRepRefFullName = "" : mySalesTransactionHeaderFromQB.SalesRepRefListID = ""
                            Else
                                mySalesTransactionHeaderFromQB.SalesRepRefFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.SalesRepRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.SalesRepRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.SalesRepRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If
                            mySalesTransactionHeaderFromQB.Memo = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.Memo, 0).ToString.Replace("&quot;", ChrW(34)))

                        Catch ex As Exception
                            strErr = " catch in  mySalesTransactionHeaderFromQB.CustomerMessageFullName = blah blah blah"
                            pOutReason &= "Get " & pTranType & " Create header other general info area - TxnID=" & strTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                            Try
                                pOutReason &= ".  Message: " & ex.Message
                                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                            Catch exInner As Exception
                            End Try
                            Throw New Exception(pOutReason)
                        End Try

                        Try
                            strErr = " in bill/ship address block"
                            ' Each address is filled as a whole. When BillAddress or ShipAddress
                            ' is Nothing, all ten of its fields become "". Otherwise each field is
                            ' read and decoded on its own.
                            If (myEstimateRet.BillAddress Is Nothing) Then
                                mySalesTransactionHeaderFromQB.BillToAddr1 = "" : mySalesTransactionHeaderFromQB.BillToAddr2 = "" : mySalesTransactionHeaderFromQB.BillToAddr3 = "" : mySalesTransactionHeaderFromQB.BillToAddr4 = "" : mySalesTransactionHeaderFromQB.BillToAddr5 = "" : mySalesTransactionHeaderFromQB.BillToCity = ""
                                mySalesTransactionHeaderFromQB.BillToState = "" : mySalesTransactionHeaderFromQB.BillToPostalCode = "" : mySalesTransactionHeaderFromQB.BillToCountry = "" : mySalesTransactionHeaderFromQB.BillToNote = ""
                            Else
                                mySalesTransactionHeaderFromQB.BillToAddr1 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Addr1, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToAddr2 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Addr2, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToAddr3 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Addr3, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToAddr4 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Addr4, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToAddr5 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Addr5, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToCity = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.City, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToState = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.State, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToPostalCode = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.PostalCode, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToCountry = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Country, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.BillToNote = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.BillAddress.Note, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If
                            If (myEstimateRet.ShipAddress Is Nothing) Then
                                mySalesTransactionHeaderFromQB.ShipToAddr1 = "" : mySalesTransactionHeaderFromQB.ShipToAddr2 = "" : mySalesTransactionHeaderFromQB.ShipToAddr3 = "" : mySalesTransactionHeaderFromQB.ShipToAddr4 = "" : mySalesTransactionHeaderFromQB.ShipToAddr5 = "" : mySalesTransactionHeaderFromQB.ShipToCity = ""
                                mySalesTransactionHeaderFromQB.ShipToState = "" : mySalesTransactionHeaderFromQB.ShipToPostalCode = "" : mySalesTransactionHeaderFromQB.ShipToCountry = "" : mySalesTransactionHeaderFromQB.ShipToNote = ""
                            Else
                                mySalesTransactionHeaderFromQB.ShipToAddr1 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Addr1, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToAddr2 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Addr2, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToAddr3 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Addr3, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToAddr4 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Addr4, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToAddr5 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Addr5, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToCity = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.City, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToState = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.State, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToPostalCode = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.PostalCode, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToCountry = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Country, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionHeaderFromQB.ShipToNote = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateRet.ShipAddress.Note, 0).ToString.Replace("&quot;", ChrW(34)))
                            End If

                        Catch ex As Exception
                            strErr = " exception in bill/ship address block"
                            pOutReason &= "Get " & pTranType & " Create header bill to and ship to area - TxnID=" & strTxnID.ToString & " Err=" & Err.Number & " " & Err.Description
                            Try
                                pOutReason &= ".   Message: " & ex.Message
                                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
                            Catch exInner As Exception
                            End Try
                            Throw New Exception(pOutReason)
                        End Try

                        If (mySalesTransactionHeaderFromQB Is Nothing) Then
                            If (RetB = eRetB.Canceled) Then Continue For
                        End If
                        ' The header enters its list before custom fields, linked transactions and
                        ' lines are read. A failure in any of those therefore leaves this header
                        ' in the caller's list.
                        pSalesTransactionHeaderFromQBLO.Add(mySalesTransactionHeaderFromQB)

                        ' Header custom fields are keyed by the decoded header TxnID and reuse the
                        ' header's CreatedDT and ModifiedDT, so they match the header they belong
                        ' to.
                        If (Not myEstimateRet.DataExtRetList Is Nothing) Then
                            If (myEstimateRet.DataExtRetList.Count > 0) Then
                                Dim myDataExtRet As IDataExtRet
                                Dim bob As Int16 = 0
                                For bob = 0 To myEstimateRet.DataExtRetList.Count - 1
                                    myDataExtRet = myEstimateRet.DataExtRetList.GetAt(bob)
                                    mySalesTransactionHeaderCustomFieldFromQB = New RALRIREN.SalesTransactionHeaderCustomFieldFromQB
                                    mySalesTransactionHeaderCustomFieldFromQB.CompanyID = MyCompanyId
                                    mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID = mySalesTransactionHeaderFromQB.TxnID
                                    mySalesTransactionHeaderCustomFieldFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                    mySalesTransactionHeaderCustomFieldFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                    mySalesTransactionHeaderCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                    mySalesTransactionHeaderCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                    mySalesTransactionHeaderCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)
                                    If (Not mySalesTransactionHeaderCustomFieldFromQB Is Nothing) Then
                                        pSalesTransactionHeaderCustomFieldFromQBLO.Add(mySalesTransactionHeaderCustomFieldFromQB)
                                        ' This debug line is written only when intLogVerbosity is
                                        ' at least eLogVerbosity.Debug, which is 3.
                                        If (intLogVerbosity >= eLogVerbosity.Debug) Then fnDebug("add Estimatecustomfield " & mySalesTransactionHeaderCustomFieldFromQB.SalesTransactionHeaderTxnID & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionHeaderCustomFieldFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                    End If
                                Next
                            End If
                        End If

                        ' Linked transactions are collected only when pGetLinked is set and the
                        ' list has entries. If that call fails, the run ends with its text in
                        ' pOutReason.
                        If (pGetLinked AndAlso Not myEstimateRet.LinkedTxnList Is Nothing AndAlso myEstimateRet.LinkedTxnList.Count > 0) AndAlso Not CBool(PopulateRALRIRENLinkedTransactionData(pTranType, myEstimateRet.LinkedTxnList, pSalesTransactionLinkedTransactionFromQBLO, mySalesTransactionHeaderFromQB.CreatedDT, mySalesTransactionHeaderFromQB.ModifiedDT, mySalesTransactionHeaderFromQB.CustomerListID, mySalesTransactionHeaderFromQB.TxnID, mySalesTransactionHeaderFromQB.TxnDate.Value, mySalesTransactionHeaderFromQB.RefNumber, mySalesTransactionHeaderFromQB.TxnNumber, pOutReason)) Then Throw New Exception(pOutReason)

                        ' Top-level lines are either a group or a single item line. Any other
                        ' ortype adds no record and does not advance jj. None of the line handling
                        ' below sits in a section Try, so an exception here reaches the outer
                        ' Catch with pOutReason as earlier code left it.
                        For ii = 0 To myEstimateRet.OREstimateLineRetList.Count - 1
                            Dim myORQBEstimateLineRet As IOREstimateLineRet = myEstimateRet.OREstimateLineRetList.GetAt(ii)
                            ' Worked order for an estimate whose lines are an item, a group of two
                            ' items, then an item. The first item gets InvoiceLineSeqNo 1. The
                            ' group header, both group items and the group footer all get 2, with
                            ' GroupDetailSeqNo 0, 1, 2 and 999. The last item gets 3.
                            If (myORQBEstimateLineRet.ortype = ENOREstimateLineRet.orelrEstimateLineGroupRet) Then
                                'Line Group Group ItemsToPrint & EstimateLineRet  Create Group Header Record and then group items
                                Dim myEstimateLineGroupRet As IEstimateLineGroupRet = myORQBEstimateLineRet.EstimateLineGroupRet
                                mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                                jj = jj + 1
                                ' ll restarts for each group, so GroupDetailSeqNo counts 1, 2 and
                                ' up within that group only.
                                ll = 0
                                ' LineType takes one of four values in this function:
                                ' "GroupHeader", "GroupItem", "GroupFooter" and "Item".
                                mySalesTransactionLineFromQB.LineType = "GroupHeader"
                                mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                                mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                                ' Without an ItemGroupRef the group header gets no item name or
                                ' ListID; the record is still added.
                                If (Not myEstimateLineGroupRet.ItemGroupRef Is Nothing) Then
                                    mySalesTransactionLineFromQB.ItemRefFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineGroupRet.ItemGroupRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                                    mySalesTransactionLineFromQB.ItemRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineGroupRet.ItemGroupRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                                End If
                                mySalesTransactionLineFromQB.GroupDetailSeqNo = 0
                                Dim decQuantity As Decimal = 0
                                ' The group header carries the group quantity but no line total;
                                ' the group's TotalAmount goes to the footer instead.
                                decQuantity = QBGetDecimalVal(myEstimateLineGroupRet.Quantity)
                                mySalesTransactionLineFromQB.QuantitySold = decQuantity
                                mySalesTransactionLineFromQB.TxnLineID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionLineFromQB.InvoiceLineSeqNo = jj
                                mySalesTransactionLineFromQB.TxnLineID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineGroupRet.TxnLineID, 0).ToString.Replace("&quot;", ChrW(34)))

                                Try
                                    ' The group ret goes through CObj, so Other1 and Other2 are
                                    ' looked up at run time. If that lookup or the decode fails,
                                    ' both fields stay unset and the run goes on.
                                    mySalesTransactionLineFromQB.Other1 = Web.HttpUtility.HtmlDecode(QBGetStringVal(CObj(myEstimateLineGroupRet).Other1, 0).ToString.Replace("&quot;", ChrW(34)))
                                    mySalesTransactionLineFromQB.Other2 = Web.HttpUtility.HtmlDecode(QBGetStringVal(CObj(myEstimateLineGroupRet).Other2, 0).ToString.Replace("&quot;", ChrW(34)))
                                Catch ex As Exception
                                End Try
                                ' The footer's TxnLineID is the group's TxnLineID, trimmed, with
                                ' "-GF" appended. For example, "ABC-1 " becomes "ABC-1-GF", which
                                ' keeps the footer's ID distinct from the group header's while
                                ' still showing which group it closes.
                                strGFTxnID = mySalesTransactionLineFromQB.TxnLineID.Trim & "-GF"
                                ' The group's own Desc is kept here and becomes the footer's
                                ' Description.
                                strItemRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineGroupRet.Desc, 0).ToString.Replace("&quot;", ChrW(34)))
                                decSubton = QBGetDecimalVal(myEstimateLineGroupRet.TotalAmount)
                                strEditSequence = mySalesTransactionLineFromQB.ItemRefListID
                                ' These dates are the estimate header's, copied onto the group
                                ' header line just above, so the footer ends up with the same
                                ' created and modified times.
                                dteSubTotalCreateTime = mySalesTransactionLineFromQB.CreatedDT
                                dteSubTotalModifyTime = mySalesTransactionLineFromQB.ModifiedDT
                                ' The group header is added before its items and footer, so the
                                ' list holds each group in header, items, footer order.
                                pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                                'Then process the data entry for this line group and store it on the group header
                                If (Not myEstimateLineGroupRet.DataExtRetList Is Nothing) Then
                                    If (myEstimateLineGroupRet.DataExtRetList.Count > 0) Then
                                        Dim myDataExtRet As IDataExtRet
                                        Dim bob As Int16 = 0
                                        For bob = 0 To myEstimateLineGroupRet.DataExtRetList.Count - 1
                                            myDataExtRet = myEstimateLineGroupRet.DataExtRetList.GetAt(bob)
                                            mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                            mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                            mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                            mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                            mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                            mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT
                                            mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                            mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                            mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)
                                            If (Not mySalesTransactionLineCustomFieldFromQB Is Nothing) Then
                                                pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                                If (intLogVerbosity >= eLogVerbosity.Debug) Then fnDebug("add estimatelinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        Next
                                    End If
                                End If

                                ' A group with no inner line list still gets both its header and
                                ' its footer record.
                                If (Not myEstimateLineGroupRet.EstimateLineRetList Is Nothing) Then
                                    For nn = 0 To myEstimateLineGroupRet.EstimateLineRetList.Count - 1
                                        ' mySalesTransactionLineFromQB is replaced for each item,
                                        ' which is why the group header's values were saved before
                                        ' this loop.
                                        Dim myEstimateLineRet2 As IEstimateLineRet = myEstimateLineGroupRet.EstimateLineRetList.GetAt(nn)
                                        mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                                        ll = ll + 1
                                        mySalesTransactionLineFromQB.LineType = "GroupItem"
                                        mySalesTransactionLineFromQB.GroupDetailSeqNo = ll
                                        mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                                        mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                        mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                        mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                                        If (Not myEstimateLineRet2.ItemRef Is Nothing) Then
                                            mySalesTransactionLineFromQB.ItemRefFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.ItemRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                                            mySalesTransactionLineFromQB.ItemRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.ItemRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                                        End If

                                        ' PrintItemsInGroup is set only on group items, taken from
                                        ' the group's flag; group headers, footers and plain item
                                        ' lines never get it.
                                        mySalesTransactionLineFromQB.PrintItemsInGroup = myEstimateLineGroupRet.IsPrintItemsInGroup.GetValue
                                        mySalesTransactionLineFromQB.Description = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.Desc, 0).ToString.Replace("&quot;", ChrW(34)))
                                        ' Each group item takes its own Amount as LineTotal. The
                                        ' footer's total comes from the group's TotalAmount, read
                                        ' separately and not summed from the items.
                                        mySalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(myEstimateLineRet2.Amount)
                                        mySalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(myEstimateLineRet2.Quantity)

                                        ' Rate and RatePercent are both read from ORRate; when
                                        ' ORRate is Nothing neither field is set.
                                        If Not myEstimateLineRet2.ORRate Is Nothing Then
                                            mySalesTransactionLineFromQB.Rate = QBGetDecimalVal(myEstimateLineRet2.ORRate.Rate)
                                            mySalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(myEstimateLineRet2.ORRate.RatePercent)
                                        End If
                                        ' UOM and the override UOM set are set only when present;
                                        ' otherwise those fields keep whatever a new record holds.
                                        If (Not myEstimateLineRet2.UnitOfMeasure Is Nothing) Then
                                            mySalesTransactionLineFromQB.UOM = QBGetStringVal(myEstimateLineRet2.UnitOfMeasure, 0)
                                        End If
                                        If (Not myEstimateLineRet2.OverrideUOMSetRef Is Nothing) Then
                                            mySalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(myEstimateLineRet2.OverrideUOMSetRef.FullName, 0)
                                            mySalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(myEstimateLineRet2.OverrideUOMSetRef.ListID, 0)
                                        End If

                                        ' Group items share the group header's InvoiceLineSeqNo;
                                        ' their order inside the group comes from
                                        ' GroupDetailSeqNo.
                                        mySalesTransactionLineFromQB.InvoiceLineSeqNo = jj
                                        mySalesTransactionLineFromQB.TxnLineID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.TxnLineID, 0).ToString.Replace("&quot;", ChrW(34)))
                                        Try
                                            ' A failure reading Other1 or Other2 is swallowed, so
                                            ' the line is still added without them.
                                            mySalesTransactionLineFromQB.Other1 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.Other1, 0).ToString.Replace("&quot;", ChrW(34)))
                                            mySalesTransactionLineFromQB.Other2 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet2.Other2, 0).ToString.Replace("&quot;", ChrW(34)))
                                        Catch ex As Exception
                                        End Try
                                        pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                                        ' Item custom fields use the item's TxnLineID, which is
                                        ' set just above, so they must be built after that
                                        ' assignment.
                                        If (Not myEstimateLineRet2.DataExtRetList Is Nothing) Then
                                            If myEstimateLineRet2.DataExtRetList.Count > 0 Then
                                                Dim myDataExtRet As IDataExtRet
                                                Dim bob As Int16 = 0
                                                For bob = 0 To myEstimateLineRet2.DataExtRetList.Count - 1
                                                    myDataExtRet = myEstimateLineRet2.DataExtRetList.GetAt(bob)
                                                    mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                                    mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                                    mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                                    mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                                    mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                                    mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT
                                                    mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                                    mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                                    mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)
                                                    If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                                        pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                                        If (intLogVerbosity >= eLogVerbosity.Debug) Then fnDebug("add estimatelinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                                    End If
                                                Next
                                            End If
                                        End If
                                    Next
                                End If
                                strErr = "create group footer"
                                ' The footer is a fresh record built only from the saved group
                                ' values. It has no item reference, quantity, rate or UOM.
                                mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                                mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                                mySalesTransactionLineFromQB.LineType = "GroupFooter"
                                mySalesTransactionLineFromQB.GroupDetailSeqNo = 999
                                mySalesTransactionLineFromQB.TxnHeaderID = QBGetStringVal(myEstimateRet.TxnID, 0)
                                mySalesTransactionLineFromQB.TxnLineID = strGFTxnID
                                mySalesTransactionLineFromQB.Description = strItemRefListID
                                mySalesTransactionLineFromQB.LineTotal = decSubton
                                mySalesTransactionLineFromQB.CreatedDT = dteSubTotalCreateTime
                                mySalesTransactionLineFromQB.ModifiedDT = dteSubTotalModifyTime
                                ' The footer shares its group header's InvoiceLineSeqNo. Its
                                ' GroupDetailSeqNo of 999 sets it apart from the header's 0 and
                                ' the items' 1 and up.
                                mySalesTransactionLineFromQB.InvoiceLineSeqNo = jj
                                pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)
                            ElseIf (myORQBEstimateLineRet.ortype = ENOREstimateLineRet.orelrEstimateLineRet) Then
                                Dim myEstimateLineRet As IEstimateLineRet = myORQBEstimateLineRet.EstimateLineRet
                                mySalesTransactionLineFromQB = New RALRIREN.SalesTransactionLineFromQB
                                jj += 1
                                mySalesTransactionLineFromQB.LineType = "Item"
                                mySalesTransactionLineFromQB.CompanyID = MyCompanyId
                                mySalesTransactionLineFromQB.CreatedDT = mySalesTransactionHeaderFromQB.CreatedDT
                                mySalesTransactionLineFromQB.ModifiedDT = mySalesTransactionHeaderFromQB.ModifiedDT
                                mySalesTransactionLineFromQB.TxnHeaderID = mySalesTransactionHeaderFromQB.TxnID
                                If (Not myEstimateLineRet.ItemRef Is Nothing) Then
                                    mySalesTransactionLineFromQB.ItemRefFullName = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.ItemRef.FullName, 0).ToString.Replace("&quot;", ChrW(34)))
                                    mySalesTransactionLineFromQB.ItemRefListID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.ItemRef.ListID, 0).ToString.Replace("&quot;", ChrW(34)))
                                End If
                                mySalesTransactionLineFromQB.Description = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.Desc, 0).ToString.Replace("&quot;", ChrW(34)))
                                mySalesTransactionLineFromQB.LineTotal = QBGetDecimalVal(myEstimateLineRet.Amount)
                                mySalesTransactionLineFromQB.QuantitySold = QBGetDecimalVal(myEstimateLineRet.Quantity)

                                If Not myEstimateLineRet.ORRate Is Nothing Then
                                    mySalesTransactionLineFromQB.Rate = QBGetDecimalVal(myEstimateLineRet.ORRate.Rate)
                                    mySalesTransactionLineFromQB.RatePercent = QBGetDecimalVal(myEstimateLineRet.ORRate.RatePercent)
                                End If
                                If (Not myEstimateLineRet.UnitOfMeasure Is Nothing) Then
                                    mySalesTransactionLineFromQB.UOM = QBGetStringVal(myEstimateLineRet.UnitOfMeasure, 0)
                                End If
                                If (Not myEstimateLineRet.OverrideUOMSetRef Is Nothing) Then
                                    mySalesTransactionLineFromQB.UOMSetFullName = QBGetStringVal(myEstimateLineRet.OverrideUOMSetRef.FullName, 0)
                                    mySalesTransactionLineFromQB.UOMSetListID = QBGetStringVal(myEstimateLineRet.OverrideUOMSetRef.ListID, 0)
                                End If
                                ' InvoiceLineSeqNo of a plain item is jj after the increment
                                ' above, the same counter the groups advance.
                                mySalesTransactionLineFromQB.InvoiceLineSeqNo = jj
                                mySalesTransactionLineFromQB.TxnLineID = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.TxnLineID, 0).ToString.Replace("&quot;", ChrW(34)))
                                Try
                                    mySalesTransactionLineFromQB.Other1 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.Other1, 0).ToString.Replace("&quot;", ChrW(34)))
                                    mySalesTransactionLineFromQB.Other2 = Web.HttpUtility.HtmlDecode(QBGetStringVal(myEstimateLineRet.Other2, 0).ToString.Replace("&quot;", ChrW(34)))
                                Catch ex As Exception
                                End Try
                                ' The item line is added before its custom fields are read, so a
                                ' failure among them leaves the line in the list.
                                pSalesTransactionLineFromQBLO.Add(mySalesTransactionLineFromQB)

                                If (Not myEstimateLineRet.DataExtRetList Is Nothing) Then
                                    If (myEstimateLineRet.DataExtRetList.Count > 0) Then
                                        Dim myDataExtRet As IDataExtRet
                                        Dim bob As Int16 = 0
                                        For bob = 0 To myEstimateLineRet.DataExtRetList.Count - 1
                                            myDataExtRet = myEstimateLineRet.DataExtRetList.GetAt(bob)
                                            mySalesTransactionLineCustomFieldFromQB = New RALRIREN.SalesTransactionLineCustomFieldFromQB
                                            mySalesTransactionLineCustomFieldFromQB.CompanyID = MyCompanyId
                                            mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID = mySalesTransactionLineFromQB.TxnHeaderID
                                            mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID = mySalesTransactionLineFromQB.TxnLineID
                                            mySalesTransactionLineCustomFieldFromQB.CreatedDT = mySalesTransactionLineFromQB.CreatedDT
                                            mySalesTransactionLineCustomFieldFromQB.ModifiedDT = mySalesTransactionLineFromQB.ModifiedDT
                                            mySalesTransactionLineCustomFieldFromQB.DataExtName = QBGetStringVal(myDataExtRet.DataExtName, 0)
                                            mySalesTransactionLineCustomFieldFromQB.DataExtValue = QBGetStringVal(myDataExtRet.DataExtValue, 200)
                                            mySalesTransactionLineCustomFieldFromQB.DataExtType = QBGetStringVal(myDataExtRet.DataExtType, 0)
                                            If Not mySalesTransactionLineCustomFieldFromQB Is Nothing Then
                                                pSalesTransactionLineCustomFieldFromQBLO.Add(mySalesTransactionLineCustomFieldFromQB)
                                                If (intLogVerbosity >= eLogVerbosity.Debug) Then fnDebug("add estimatelinecustomfield " & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnHeaderID & "/" & mySalesTransactionLineCustomFieldFromQB.SalesTransactionLineTxnLineID & " " & mySalesTransactionLineCustomFieldFromQB.DataExtName.ToString & " " & mySalesTransactionLineCustomFieldFromQB.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                                            End If
                                        Next
                                    End If
                                End If
                            End If

                        Next
                    Else
                        'No line items on this sales tran
                        Continue For
                    End If
                    ' Both out values come from GetValue without the &quot; replacement or
                    ' decoding, so they hold QuickBooks' own TxnID and EditSequence for this
                    ' estimate.
                    pOutEditSequence = myEstimateRet.EditSequence.GetValue()
                    pOutListID = myEstimateRet.TxnID.GetValue()
                    ' pOutReason is reset to "success" after every estimate with lines, which also
                    ' discards any text earlier steps left there.
                    pOutReason = "success"
                    ' DoEvents lets the window process a Stop click, which sets bStop. The check
                    ' runs once per estimate with lines, so a cancel takes effect only after the
                    ' current estimate's records are all added.
                    Application.DoEvents()
                    If (bStop) Then
                        blnNoErrors = False
                        RetB = eRetB.Canceled
                        pOutReason = "Populate Estimates: User canceled sync"
                        ' Exit Try skips the final success test below. pOutReason keeps the cancel
                        ' text and the function returns False after the Finally logs.
                        Exit Try
                    End If

                Next

                ' The result is True only when pOutReason reads "success" here. If no estimate had
                ' a line list, pOutReason still holds what the caller passed in, and that value
                ' decides the result. On success pOutReason is cleared to "".
                blnNoErrors = (pOutReason.ToLower = "success")
                pOutReason = ""
                If (Not blnNoErrors) Then pOutReason = "Populating RALRIREN Estimate info from QB data failed " & strMeth

            End If

        Catch ex As Exception
            ' pOutReason is rebuilt from blnNoErrors, the text so far, the message and up to two
            ' inner-exception levels. When a section threw, that section's text appears both in
            ' the prefix and as Message. Records already added stay in the caller's lists.
            pOutReason = "Populate RALRIREN Estimate Info Err=" & blnNoErrors & " " & pOutReason
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch exInner As Exception
            End Try
            Return False
        Finally
            ' Finally runs on every exit, including the Return False above, so each call writes
            ' one debug line and one WriteLog entry.
            fnDebug("Populate Estimates Exit " & blnNoErrors & " " & pOutReason & strMeth, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate Estimates " & strMeth, False, "", "", "", "", "", "", "Added")
        End Try

        ' Reached after a normal or a canceled run. The exception path has already returned False.
        Return blnNoErrors

    End Function

#End Region

#End Region


End Module
End Namespace
