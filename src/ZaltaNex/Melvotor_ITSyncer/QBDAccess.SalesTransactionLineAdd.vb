' Builds the line section of a sales transaction add request (invoice, sales receipt, estimate or
' credit memo) on QBFC16 request objects, appending one line entry for each source line.
' SalesTransactionLineAddSub takes the header add object the caller has already created and walks
' the transaction's Lines. For each line it picks the list matching TxnType, appends either a
' group line or a normal line, and fills item, rate, tax, quantity, unit and description. It then
' passes that line object to SalesTransactionLineCustomFieldsAddSub to append its DataExt entries.
' Outcomes go into two caller-owned status lists, one for lines and one for line custom fields,
' which the caller must supply and act on afterwards.
Imports Interop

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess
#Region "Sales Transaction Line"
    ''' <summary>
    ''' Returns True unless some line threw while being built. A failing line is recorded and
    ''' skipped, and the remaining lines are still processed. pOutReason is cleared on entry and is
    ''' set only when a line fails.
    ''' </summary>
    Public Function SalesTransactionLineAddSub(ByRef pSalesTransactionAdd As Object, ByVal pMyRALRIRENTransaction As RALRIREN.SalesTransactionTableChangesFromSP, ByRef pmySTLStatusLO As List(Of RALRIREN.UpdateStatusFromQB), ByRef pmySTLCFStatusLO As List(Of RALRIREN.UpdateStatusFromQB), Optional ByRef pOutReason As String = "") As Boolean
        Dim LogIt As Boolean = True
        Dim myStatObject As RALRIREN.UpdateStatusFromQB
        Dim Quantity As String
        Dim Rate As String
        Dim ErrString As String

        ' Declared outside the loop but reassigned on every path that uses it, so each line's
        ' fields land on that line's own object.
        Dim pObject As Object = Nothing
        ' Shared diagnostic state in Common is set to this method's name, and RetB is reset,
        ' before any work is done.
        Common.WhereAt = "SalesTransactionLineAddSub"
        Common.RetB = 0
        pOutReason = ""

        ' These casts run outside the per-line Try, so a header object of the wrong interface for
        ' its TxnType throws to the caller before any line is appended. An unlisted TxnType
        ' matches no case and passes through unchanged.
        Select Case pMyRALRIRENTransaction.TxnType
            Case Is = "Invoice" : pSalesTransactionAdd = DirectCast(pSalesTransactionAdd, QBFC16.IInvoiceAdd)
            Case Is = "SalesReceipt" : pSalesTransactionAdd = DirectCast(pSalesTransactionAdd, QBFC16.ISalesReceiptAdd)
            Case Is = "Estimate" : pSalesTransactionAdd = DirectCast(pSalesTransactionAdd, QBFC16.IEstimateAdd)
            Case Is = "CreditMemo" : pSalesTransactionAdd = DirectCast(pSalesTransactionAdd, QBFC16.ICreditMemoAdd)
        End Select

        If Not pMyRALRIRENTransaction.Lines Is Nothing AndAlso pMyRALRIRENTransaction.Lines.Count > 0 Then
            ' Everything for one line sits in its own Try, so an exception only marks that line
            ' with an error status and the loop continues.
            For Each MyLine In pMyRALRIRENTransaction.Lines
                Try
                    Dim ORInvoiceLineAdd2 As Object = Nothing
                    Dim ORInvoiceLineAdd3 As Object = Nothing
                    Dim pInvoiceLineAdd As Object = Nothing

                    ' Each type has its own OR line list, and a line is appended before its kind
                    ' is known. An ItemType of " Group " becomes "group" after ToLower.Trim and
                    ' takes the group branch. Any other value, including Nothing, takes the plain
                    ' line branch. With an unlisted TxnType nothing is appended, so the later
                    ' member access on Nothing throws and the line is recorded as an error.
                    If pMyRALRIRENTransaction.TxnType = "Invoice" Then
                        ORInvoiceLineAdd2 = pSalesTransactionAdd.ORInvoiceLineAddList.Append
                        If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "group" Then
                            ORInvoiceLineAdd3 = ORInvoiceLineAdd2.InvoiceLineGroupAdd
                        Else
                            pInvoiceLineAdd = ORInvoiceLineAdd2.InvoiceLineAdd
                        End If
                    ElseIf pMyRALRIRENTransaction.TxnType = "SalesReceipt" Then
                        ORInvoiceLineAdd2 = pSalesTransactionAdd.ORSalesReceiptLineAddList.Append
                        If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "group" Then
                            ORInvoiceLineAdd3 = ORInvoiceLineAdd2.SalesReceiptLineGroupAdd
                        Else
                            pInvoiceLineAdd = ORInvoiceLineAdd2.SalesReceiptLineAdd
                        End If
                    ElseIf pMyRALRIRENTransaction.TxnType = "Estimate" Then
                        ORInvoiceLineAdd2 = pSalesTransactionAdd.OREstimateLineAddList.Append
                        If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "group" Then
                            ORInvoiceLineAdd3 = ORInvoiceLineAdd2.EstimateLineGroupAdd
                        Else
                            pInvoiceLineAdd = ORInvoiceLineAdd2.EstimateLineAdd
                        End If
                    ElseIf pMyRALRIRENTransaction.TxnType = "CreditMemo" Then
                        ORInvoiceLineAdd2 = pSalesTransactionAdd.ORCreditMemoLineAddList.Append
                        If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "group" Then
                            ORInvoiceLineAdd3 = ORInvoiceLineAdd2.CreditMemoLineGroupAdd
                        Else
                            pInvoiceLineAdd = ORInvoiceLineAdd2.CreditMemoLineAdd
                        End If
                    End If

                    ' A line with a non-blank item ListID is a real item line. Otherwise it falls
                    ' to the Else branch below and becomes a description-only line.
                    If Not MyLine.ItemRefListID Is Nothing AndAlso Not GetRALRIRENValue(MyLine.ItemRefListID).Trim = "" Then
                        If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "group" Then
                            ' A group line carries only the group item reference. Rate, tax and
                            ' Other fields are set only on plain lines.
                            QBSetVal(ORInvoiceLineAdd3.ItemGroupRef.ListID, GetRALRIRENValue(MyLine.ItemRefListID), False, False, False, True)
                            pObject = ORInvoiceLineAdd3
                        Else
                            QBSetVal(pInvoiceLineAdd.ItemRef.ListID, GetRALRIRENValue(MyLine.ItemRefListID), False, False, False, True)
                            Rate = GetRALRIRENValue(MyLine.Rate)
                            If Not Rate = "" Then
                                If Not CheckNumerics(Rate, 0, 99999, False, True, True, 5, False, ErrString) Then
                                End If
                            End If
                            ' Estimate lines expose the rate under ORRate, while the other three
                            ' types use ORRatePriceLevel. Rate is passed on as the original
                            ' string, for example "12.5".
                            If pMyRALRIRENTransaction.TxnType = "Estimate" Then
                                QBSetVal(pInvoiceLineAdd.ORRate.Rate, Rate, False, False, False, True)
                            Else
                                QBSetVal(pInvoiceLineAdd.ORRatePriceLevel.Rate, Rate, False, False, False, True)
                            End If

                            If Not MyLine.SalesTaxCodeFullName Is Nothing AndAlso Not GetRALRIRENValue(MyLine.SalesTaxCodeFullName).Trim = "" Then
                                QBSetVal(pInvoiceLineAdd.SalesTaxCodeRef.FullName, GetRALRIRENValue(MyLine.SalesTaxCodeFullName), False, False, False, True)
                            End If
                            If Not MyLine.SalesTaxCodeListID Is Nothing AndAlso Not GetRALRIRENValue(MyLine.SalesTaxCodeListID).Trim = "" Then
                                QBSetVal(pInvoiceLineAdd.SalesTaxCodeRef.ListID, GetRALRIRENValue(MyLine.SalesTaxCodeListID), False, False, False, True)
                            End If
                            If Not MyLine.Other1 Is Nothing AndAlso Not GetRALRIRENValue(MyLine.Other1).Trim = "" Then
                                QBSetVal(pInvoiceLineAdd.Other1, GetRALRIRENValue(MyLine.Other1), False, False, False, True)
                            End If
                            If Not MyLine.Other2 Is Nothing AndAlso Not GetRALRIRENValue(MyLine.Other2).Trim = "" Then
                                QBSetVal(pInvoiceLineAdd.Other2, GetRALRIRENValue(MyLine.Other2), False, False, False, True)
                            End If
                            ' From here pObject is whichever object was appended, group or plain,
                            ' so quantity, unit, description and custom fields below apply to both
                            ' kinds.
                            pObject = pInvoiceLineAdd

                        End If

                        ' Quantity is written only when QuantityOrdered has a value. Otherwise the
                        ' line keeps no quantity and the item's default applies on the receiving
                        ' side.
                        If MyLine.QuantityOrdered.HasValue AndAlso Not GetRALRIRENValue(MyLine.QuantityOrdered).Trim = "" Then
                            Quantity = GetRALRIRENValue(MyLine.QuantityOrdered)
                            If Not Quantity = "" Then
                                If Not CheckNumerics(Quantity, 0, 99999, False, True, True, 5, False, ErrString) Then
                                End If
                            End If
                            QBSetVal(pObject.Quantity, Quantity, False, False, False, True)
                        End If

                        ' For company 202 only, plain lines whose ItemType trims to "inventory"
                        ' get this fixed inventory site reference.
                        If pMyRALRIRENTransaction.CompanyID = 202 Then
                            If Not MyLine.ItemType = Nothing AndAlso MyLine.ItemType.ToLower.Trim = "inventory" Then
                                QBSetValFN(pObject.InventorySiteRef, "80000002-1632748412")
                            End If
                        End If

                        If Not MyLine.UOM Is Nothing AndAlso Not GetRALRIRENValue(MyLine.UOM).Trim = "" Then
                            QBSetVal(pObject.UnitOfMeasure, GetRALRIRENValue(MyLine.UOM), False, False, False, True)
                        End If

                        If Not MyLine.Description Is Nothing AndAlso Not GetRALRIRENValue(MyLine.Description).Trim = "" Then
                            QBSetVal(pObject.Desc, GetRALRIRENValue(MyLine.Description), False, False, False, True)
                        End If


                        ' Custom fields are appended after the line's own fields and report into
                        ' the separate custom field status list. Their Boolean result does not
                        ' affect this method's return value.
                        SalesTransactionLineCustomFieldsAddSub(pObject, pMyRALRIRENTransaction, MyLine, pmySTLCFStatusLO)

                    Else
                        ' For a plain line the line object already exists. For a group-typed line
                        ' it is Nothing, so it is fetched by name from the appended OR entry. For
                        ' example, TxnType "Invoice" reads the "InvoiceLineAdd" property.
                        If pInvoiceLineAdd Is Nothing Then pInvoiceLineAdd = CallByName(ORInvoiceLineAdd2, pMyRALRIRENTransaction.TxnType & "LineAdd", CallType.Get)
                        pObject = pInvoiceLineAdd
                        If Not MyLine.Description Is Nothing AndAlso Not GetRALRIRENValue(MyLine.Description).Trim = "" Then
                            QBSetVal(pObject.Desc, GetRALRIRENValue(MyLine.Description), False, False, False, True)
                        Else
                            ' An empty description is still set explicitly, so the line is sent
                            ' with a Desc element rather than omitting it.
                            pObject.Desc.SetValue("")
                        End If
                        ' No item reference and an emptied quantity leave a text-only line in the
                        ' request.
                        QBSetVal(pObject.ItemRef.FullName, "", False, False, False, True)
                        pObject.Quantity.SetEmpty()
                    End If

                    ' Success here means only that the line was added to the request. No QB ID
                    ' exists yet, so QBID is "NA".
                    myStatObject = New RALRIREN.UpdateStatusFromQB
                    myStatObject.IDofRecordBeingUpdated = MyLine.STLFSP_ID
                    myStatObject.QBID = "NA"
                    myStatObject.StatusFromQB = "Created the line to be added to QB"
                    pmySTLStatusLO.Add(myStatObject)
                Catch ex As Exception
                    Dim myrecordstatusobject As New RALRIREN.UpdateStatusFromQB
                    myrecordstatusobject.IDofRecordBeingUpdated = MyLine.STLFSP_ID
                    myrecordstatusobject.QBID = "NA"
                    myrecordstatusobject.MessageFromQB = ex.Message
                    ' Either inner exception may be Nothing. This nested Try swallows the
                    ' resulting error, so the message keeps whatever was appended before the
                    ' missing level.
                    Try
                        myrecordstatusobject.MessageFromQB &= ". InnerException: " & ex.InnerException.ToString()
                        myrecordstatusobject.MessageFromQB &= ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString()
                    Catch ex2 As Exception

                    End Try
                    ' Only the last failing line's header ID survives in pOutReason. LogIt stays
                    ' False once any line fails.
                    pOutReason = "At least one line had an error. STHID#: " & pMyRALRIRENTransaction.STHFSP_ID.ToString
                    LogIt = False
                    pmySTLStatusLO.Add(myrecordstatusobject)
                End Try
            Next
        End If
        Dim pDebug As String = "Sales Transaction Line Add Sub Exit " & LogIt & " " & pOutReason : Common.fnDebug(pDebug, 5, False, True, False, False, False, False, 3000000)
        ' True only if no line reached the Catch above.
        SalesTransactionLineAddSub = LogIt
    End Function
    ''' <summary>
    ''' Appends one DataExt entry per line custom field to the given line object and records one
    ''' status entry per field. Returns False if any field's values could not be set.
    ''' </summary>
    Public Function SalesTransactionLineCustomFieldsAddSub(ByRef pMyQBSTLineAdd As Object, ByVal pMyRALRIRENTransaction As RALRIREN.SalesTransactionTableChangesFromSP, ByVal pMyRALRIRENTransactionLine As RALRIREN.STLineChangesFromSP, ByRef pMySTLCFStatusLO As List(Of RALRIREN.UpdateStatusFromQB)) As Boolean
        Dim DoRecord2 As QBFC16.IDataExt
        Dim errorString As String = ""
        Dim logit As Boolean = True
        Dim mystattrans As New RALRIREN.UpdateStatusFromQB

        ' Chooses the line or group-line interface using the same TxnType and "group" rule as the
        ' caller, so the object handed in must be of that kind or DirectCast throws. That
        ' exception propagates into the caller's per-line Catch.
        If pMyRALRIRENTransaction.TxnType = "Invoice" Then
            If Not pMyRALRIRENTransactionLine.ItemType = Nothing AndAlso pMyRALRIRENTransactionLine.ItemType.ToLower.Trim = "group" Then
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.IInvoiceLineGroupAdd)
            Else
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.IInvoiceLineAdd)
            End If
        ElseIf pMyRALRIRENTransaction.TxnType = "SalesReceipt" Then
            If Not pMyRALRIRENTransactionLine.ItemType = Nothing AndAlso pMyRALRIRENTransactionLine.ItemType.ToLower.Trim = "group" Then
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.ISalesReceiptLineGroupAdd)
            Else
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.ISalesReceiptLineAdd)
            End If
        ElseIf pMyRALRIRENTransaction.TxnType = "Estimate" Then
            If Not pMyRALRIRENTransactionLine.ItemType = Nothing AndAlso pMyRALRIRENTransactionLine.ItemType.ToLower.Trim = "group" Then
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.IEstimateLineGroupAdd)
            Else
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.IEstimateLineAdd)
            End If
        ElseIf pMyRALRIRENTransaction.TxnType = "CreditMemo" Then
            If Not pMyRALRIRENTransactionLine.ItemType = Nothing AndAlso pMyRALRIRENTransactionLine.ItemType.ToLower.Trim = "group" Then
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.ICreditMemoLineGroupAdd)
            Else
                pMyQBSTLineAdd = DirectCast(pMyQBSTLineAdd, QBFC16.ICreditMemoLineAdd)
            End If
        End If

        If Not pMyRALRIRENTransactionLine.LineCustomFields Is Nothing AndAlso pMyRALRIRENTransactionLine.LineCustomFields.Count > 0 Then
            For Each MyCF In pMyRALRIRENTransactionLine.LineCustomFields
                ' Append sits outside the inner Try. A failure here is not recorded per field and
                ' instead fails the whole line in the caller.
                DoRecord2 = pMyQBSTLineAdd.DataExtList.Append
                Try
                    ' errorString is cleared before the first SetValue, so a failure on any of the
                    ' three setters leaves the Catch's message rather than an earlier field's
                    ' text.
                    errorString = "" : DoRecord2.DataExtName.SetValue(MyCF.DataExtName)
                    DoRecord2.DataExtValue.SetValue(MyCF.DataExtValue)
                    ' OwnerID 0 is the value written on every custom field entry.
                    DoRecord2.OwnerID.SetValue(0)
                    errorString = "Processed - check parent record for status"
                Catch ex As Exception
                    logit = False
                    errorString = "Error adding custom field to sales transaction line " & ex.Message & " Melvotor-IT order number: " & pMyRALRIRENTransaction.RefNumber & " Order line number: " & pMyRALRIRENTransactionLine.TxnLineID.ToString() & " Custom field name: " & MyCF.DataExtName
                Finally
                    'now that we've added the line, record the success or failure
                    mystattrans = New RALRIREN.UpdateStatusFromQB
                    ' Runs for success and failure alike, so each custom field gets exactly one
                    ' status entry, keyed by its own ID. Both timestamps are the local time of the
                    ' attempt.
                    mystattrans.IDofRecordBeingUpdated = MyCF.STLCFFSP_ID
                    mystattrans.QBID = "NA"
                    mystattrans.StatusFromQB = errorString
                    mystattrans.QBCreatedDT = Now
                    mystattrans.QBModifiedDT = Now
                    pMySTLCFStatusLO.Add(mystattrans)
                    DoRecord2 = Nothing
                End Try
            Next
        End If
        SalesTransactionLineCustomFieldsAddSub = logit
    End Function

#End Region
End Module
End Namespace
