' Builds a QBFC sales-order add request from a staged order record, sends it, and then attaches
' the order's header custom fields in a second request that needs the new order's TxnID.
' SalesOrderAddSub opens the session and fills the header fields and addresses, then calls
' SalesOrderLineAddSub. That method appends every line to the same request and passes each line to
' SalesOrderLineCustomFieldsAddSub, so line custom fields travel inside the order add rather than
' separately. Status objects are gathered into caller-owned lists passed ByRef: line and
' line-custom-field statuses while the request is built, and header custom field statuses after
' the order is saved. SalesOrderAddSub's Finally then wraps all three lists into one header status
' and appends it to pMySOHStatusLO. Exceptions are caught in SalesOrderAddSub and recorded on that
' header status, and failure is reported through a False result.
Imports System.Diagnostics.Eventing
Imports System.Net.Configuration
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.Design
Imports Interop.QBFC16
Imports ZaltaNex.RALRIREN

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "Sales Order Add Sub"


    ''' <summary>
    ''' Returns True unless the order request, a header custom field, or the custom field request
    ''' fails. pMySOHStatusLO must be a list because the Finally adds to it on every path, and
    ''' pMySOHCFStatusLO must be one whenever the order has header custom fields. StatusCode and
    ''' StatusMessage are ByVal, so what is written to them stays local. StatusSeverity and
    ''' pOutReason are ByRef and return the last response's severity and the error text.
    ''' </summary>
    Public Function SalesOrderAddSub(Optional ByRef pMyRALRIRENOrder As SalesOrderTableChangesFromSP = Nothing, Optional ByRef pMySOHCFStatusLO As List(Of UpdateStatusFromQB) = Nothing, Optional ByRef pMySOLStatusLO As List(Of UpdateStatusFromQB) = Nothing, Optional ByRef pMySOLCFStatusLO As List(Of UpdateStatusFromQB) = Nothing, Optional ByRef pMySOHStatusLO As List(Of SalesOrderUpdateStatusFromQB) = Nothing, Optional StatusMessage As String = "", Optional ByRef StatusSeverity As String = "", Optional pClear As Boolean = True, Optional pIsManuallyClosed As String = "", Optional StatusCode As Integer = 0, Optional ByRef pOutReason As String = "") As Boolean

        ' Starts optimistic; every failure path below sets the result to False before throwing or
        ' returning.
        SalesOrderAddSub = True


        Dim myRequestMsgSet As IMsgSetRequest = Nothing
        Dim myResponseMsgSet As IMsgSetResponse = Nothing
        Dim rsl As IResponseList
        Dim myRALRIRENOrdRet As SalesOrderUpdateStatusFromQB = Nothing
        Dim myRALRIRENOrdLineRet As UpdateStatusFromQB
        Dim TxnID As String
        Dim ParentTxnID As String = ""
        WhereAt = "SalesOrderAddSub"

        Dim SOA As ISalesOrderAdd = Nothing

        Try

            TxnID = ""
            ParentTxnID = ""

            ' Created before anything that can fail, so the Catch and Finally blocks always have a
            ' status object to write to.
            myRALRIRENOrdRet = New SalesOrderUpdateStatusFromQB

            ' pMyRALRIRENOrder must be supplied despite being Optional. A Nothing order throws
            ' here, and the error is recorded on the status object created just above.
            myRALRIRENOrdRet.IDofRecordBeingUpdated = pMyRALRIRENOrder.SOHFSP_ID
            ' Starts as the staging TxnID and is replaced by the TxnID returned from the saved
            ' order once the add succeeds.
            myRALRIRENOrdRet.QBID = pMyRALRIRENOrder.TxnID

            fnDebug("Sales Order Add Sub Entered ", 5, False, True, False, False, False, False, 3000000)

            Dim qbVersion As String = ""
            Dim pConnected As Boolean = True
            Dim errorMSG As Boolean = False
            Dim pForce As Boolean = False
            Dim pForceStop As String = ""

            QBOpen("", qbVersion, pConnected, errorMSG, pForce, True, False, pForceStop)

            ' The variable was just declared as Nothing, so a fresh request set is created on each
            ' call.
            If myRequestMsgSet Is Nothing Then
                myRequestMsgSet = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)
            End If

            If intLogVerbosity >= eLogVerbosity.Debug Then

                pForceStop = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
                fnDebug(pForceStop, 5, False, True, False, False, False, False, 3000000)

            End If


            ' Empties the set so it holds only the one sales order add appended below. roeContinue
            ' lets later requests run if one fails, though this set carries a single request.
            myRequestMsgSet.ClearRequests()
            myRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            SOA = myRequestMsgSet.AppendSalesOrderAddRq()
            QBSetVal(SOA.CustomerRef.ListID, GetRALRIRENValue(pMyRALRIRENOrder.CustomerListID), False, False, False, True)

            ' The staged Other field doubles as a reference-number directive. For example, "
            ' qbassign " becomes "QBASSIGN" and leaves RefNumber empty, "so-100" becomes RefNumber
            ' "SO-100", and an empty Other falls back to the record's RefNumber. Other is cleared
            ' in the first two cases so it is not written again as the order's Other field.
            Dim strAssignNumToWhat = GetRALRIRENValue(pMyRALRIRENOrder.Other).ToUpper.Trim
            If strAssignNumToWhat.Contains("QBASSIGN") Then
                QBSetVal(SOA.RefNumber, "", False, False, False, True)
                pMyRALRIRENOrder.Other = ""
            ElseIf strAssignNumToWhat <> "" Then
                QBSetVal(SOA.RefNumber, strAssignNumToWhat, False, False, False, True)
                pMyRALRIRENOrder.Other = ""
            Else
                QBSetVal(SOA.RefNumber, GetRALRIRENValue(pMyRALRIRENOrder.RefNumber), False, False, False, True)
            End If

            ' Determine Order Date
            If pMyRALRIRENOrder.TxnDate.HasValue AndAlso GetRALRIRENValue(pMyRALRIRENOrder.TxnDate).Trim <> "" Then
                ' TxnDate is only sent when the staged record has a non-blank date.
                QBSetVal(SOA.TxnDate, GetRALRIRENValue(pMyRALRIRENOrder.TxnDate), False, False, False, True)
            End If

            If pMyRALRIRENOrder.PONumber IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENOrder.PONumber).Trim <> "" Then
                QBSetVal(SOA.PONumber, GetRALRIRENValue(pMyRALRIRENOrder.PONumber), False, False, False, True)
            End If

            ' TermsRef RALRIREN Future -- might add more to RALRIREN database
            If pMyRALRIRENOrder.DueDate.HasValue AndAlso GetRALRIRENValue(pMyRALRIRENOrder.DueDate).Trim <> "" Then
                'set Due Date
                QBSetVal(SOA.DueDate, GetRALRIRENValue(pMyRALRIRENOrder.DueDate), False, False, False, True)
                ' ShipDate is copied from the DueDate just set, so the two match. ShipDate is left
                ' unset whenever there is no due date.
                QBSetVal(SOA.ShipDate, SOA.DueDate.GetValue, False, False, False, True)
            End If

            If pMyRALRIRENOrder.FOB IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENOrder.FOB).Trim <> "" Then
                QBSetVal(SOA.FOB, GetRALRIRENValue(pMyRALRIRENOrder.FOB), False, False, False, True)
            End If

            If pMyRALRIRENOrder.TermsRefListID IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENOrder.TermsRefListID).Trim <> "" Then
                QBSetVal(SOA.TermsRef.ListID, GetRALRIRENValue(pMyRALRIRENOrder.TermsRefListID), False, False, False, True)
            End If

            If pMyRALRIRENOrder.Other IsNot Nothing AndAlso GetRALRIRENValue(pMyRALRIRENOrder.Other).Trim <> "" Then
                QBSetVal(SOA.Other, GetRALRIRENValue(pMyRALRIRENOrder.Other), False, False, False, True)
            End If

            If pMyRALRIRENOrder.CompanyID = 13 Then
                QBSetVal(SOA.Memo, GetRALRIRENValue(pMyRALRIRENOrder.Memo), False, False, False, True)
            Else
                QBSetVal(SOA.Memo, GetRALRIRENValue(pMyRALRIRENOrder.Memo), False, False, False, True)

            End If

            ' A blank IsManuallyClosed is treated as "False". Any other value must parse with
            ' Convert.ToBoolean (for example "true" or "FALSE"), or a FormatException sends the
            ' order to the Catch and marks it Error.
            QBSetVal(SOA.IsManuallyClosed, Convert.ToBoolean(If(GetRALRIRENValue(pMyRALRIRENOrder.IsManuallyClosed).Trim = "", "False", GetRALRIRENValue(pMyRALRIRENOrder.IsManuallyClosed))), False, False, False, True)


            ' do the ship to address
            Dim myShipAddrArray As String() = Nothing
            ' The ship-to and bill-to arrays start as Nothing, go through PrepAddressArrays, and
            ' are then handed to DoSalesAddr with the request object.
            Dim myBillAddrArray As String() = Nothing

            PrepAddressArrays(pMyRALRIRENOrder, myShipAddrArray, myBillAddrArray)

            ' populate the ship to address
            DoSalesAddr(SOA, myShipAddrArray, myBillAddrArray)
            ' Lines are appended to the same SOA, so the order and its lines go to QB in one
            ' request. The line builder's Boolean result and reason are not read here, so a failed
            ' line does not stop the order from being sent; it shows only in pMySOLStatusLO.
            SalesOrderLineAddSub(SOA, pMyRALRIRENOrder, pMySOLStatusLO, pMySOLCFStatusLO)

            ' SalesOrderLineAddSub set WhereAt to its own name, so it is set back before the
            ' request is sent.
            WhereAt = "SalesOrderAddSub"
            myResponseMsgSet = QBSessionManager.DoRequests(myRequestMsgSet)
            rsl = myResponseMsgSet.ResponseList

            ' The set holds only the sales order add, so index 0 is its response.
            Response = rsl.GetAt(0)
            StatusCode = Response.StatusCode
            StatusMessage = Response.StatusMessage
            StatusSeverity = Response.StatusSeverity

            ' A status code of 530 is let through like 0, and processing goes on to read the order
            ' detail. Any other non-zero code builds an error message and throws.
            If StatusCode <> 0 Then
                If StatusCode <> 530 Then
                    Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage & ", Status Severity = " & Response.StatusSeverity
                    pOutReason = Msg
                    SalesOrderAddSub = False

                    Dim strMSG As String = "Error when saving Sales Order: " & pOutReason & " Memo: " & pMyRALRIRENOrder.Memo

                    ' Caught by the outer Catch, which records this text as the header status
                    ' message.
                    Throw New Exception(strMSG)
                End If
            End If

            Dim SORet As ISalesOrderRet = Response.Detail
            ' The saved order's TxnID replaces the staging ID and is what the header custom fields
            ' below attach to.
            myRALRIRENOrdRet.QBID = QBGetStringVal(SORet.TxnID, 0)

            myRALRIRENOrdRet.StatusFromQB = "Success"

            ' Header custom fields use a separate DataExtAdd request because they reference the
            ' order by its TxnID, which exists only after the first request returns.
            If pMyRALRIRENOrder.HeaderCustomFields IsNot Nothing AndAlso pMyRALRIRENOrder.HeaderCustomFields.Count > 0 Then
                Dim myExtReq As IMsgSetRequest
                ' One request set collects a DataExtAdd for every header custom field and is sent
                ' once after the loop.
                myExtReq = QBSessionManager.CreateMsgSetRequest(UseQBCountry, qbMaj, qbMin)

                If intLogVerbosity >= eLogVerbosity.Debug Then

                    pForceStop = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
                    fnDebug(pForceStop, 5, False, True, False, False, False, False, 3000000)
                End If

                Dim myCustFieldStatus As String = ""
                For Each HeaderCustomField In pMyRALRIRENOrder.HeaderCustomFields
                    Try
                        myCustFieldStatus = ""
                        myExtReq.Attributes.OnError = ENRqOnError.roeContinue
                        Dim DataExtAdd As IDataExtAdd = myExtReq.AppendDataExtAddRq
                        DataExtAdd.DataExtName.SetValue(HeaderCustomField.DataExtName)
                        DataExtAdd.DataExtValue.SetValue(HeaderCustomField.DataExtValue)
                        DataExtAdd.OwnerID.SetValue(0)
                        DataExtAdd.ORListTxnWithMacro.TxnDataExtWithMacro.TxnID.SetValue(myRALRIRENOrdRet.QBID)
                        ' Marks the TxnID as a sales order so QB attaches the field to the right
                        ' transaction type.
                        DataExtAdd.ORListTxnWithMacro.TxnDataExtWithMacro.TxnDataExtType.SetValue(ENTxnDataExtType.tdetSalesOrder)
                        ' Means only that the request was built. The real outcome comes from the
                        ' response loop below, and this per-field status is not updated from it.
                        myCustFieldStatus = "Processed - check parent record for status"
                        DataExtAdd = Nothing
                    Catch ex As Exception
                        SalesOrderAddSub = False
                        fnDebug("Error adding custom field to sales order " & ex.Message & " Melvotor-IT order number: " & pMyRALRIRENOrder.RefNumber & " Custom field name: " & HeaderCustomField.DataExtName, 5, False, True, False, False, False, False, 3000000)

                        myCustFieldStatus = "Error adding custom field to sales order " & ex.Message & " Melvotor-IT order number: " & pMyRALRIRENOrder.RefNumber & " Custom field name: " & HeaderCustomField.DataExtName
                    Finally
                        ' Runs whether or not the field was built, so each header custom field
                        ' gets exactly one status entry, with QBID set to the literal "NA".
                        myRALRIRENOrdLineRet = New UpdateStatusFromQB

                        myRALRIRENOrdLineRet.IDofRecordBeingUpdated = HeaderCustomField.SOHCFFSP_ID
                        myRALRIRENOrdLineRet.QBID = "NA"
                        myRALRIRENOrdLineRet.StatusFromQB = myCustFieldStatus
                        myRALRIRENOrdLineRet.QBCreatedDT = Now
                        myRALRIRENOrdLineRet.QBModifiedDT = Now
                        pMySOHCFStatusLO.Add(myRALRIRENOrdLineRet)
                    End Try
                Next

                Dim myExtResponse As IMsgSetResponse = Nothing
                Try
                    ' If sending fails, the Catch logs the request XML and rethrows to the outer
                    ' Catch. myExtResponse is still Nothing there because the assignment never
                    ' completed.
                    myExtResponse = QBSessionManager.DoRequests(myExtReq)
                Catch ex As Exception
                    If myExtReq IsNot Nothing Then
                        fnDebug(myExtReq.ToXMLString, 5, False, True, False, False, False, False, 3000000)
                    Else
                        fnDebug("myExtReq is nothing ", 5, False, True, False, False, False, False, 3000000)
                    End If

                    If myExtResponse IsNot Nothing Then
                        fnDebug(myExtResponse.ToXMLString, 5, False, True, False, False, False, False, 3000000)
                    Else
                        fnDebug("myExtResponse is nothing", 5, False, True, False, False, False, False, 3000000)
                    End If
                    Throw
                End Try

                rsl = myExtResponse.ResponseList

                ' There is one response per appended custom field. Code 530 is passed over as in
                ' the order check, and the first other non-zero code throws and ends the loop.
                For myExtIndex As Integer = 0 To rsl.Count - 1
                    Response = rsl.GetAt(myExtIndex)
                    StatusCode = Response.StatusCode
                    StatusMessage = Response.StatusMessage
                    StatusSeverity = Response.StatusSeverity

                    ' Every custom-field response is checked. A non-zero code other than 530
                    ' throws, and the order status becomes Error even though the order itself was
                    ' saved.
                    If StatusCode <> 0 Then
                        If StatusCode <> 530 Then
                            Msg = "Error occured.  Status Code = " & Response.StatusCode & ", Status Message = " & Response.StatusMessage & ", Status Severity = " & Response.StatusSeverity
                            pOutReason = Msg
                            SalesOrderAddSub = False

                            Dim strMSG As String = "Error when saving custom field: " & pOutReason & " for Melvotor-IT order number: " & pMyRALRIRENOrder.RefNumber

                            Throw New Exception(strMSG)
                        End If
                    End If
                Next

            End If ' Custom fields at the order level


        Catch ex As Exception
            ' Any exception from building, sending, or the custom fields lands here. It logs the
            ' order request and response XML rather than the custom field request.
            SalesOrderAddSub = False

            ' Err.Number and Err.Description are filled from the caught exception by the VB Err
            ' object.
            Ern = Err.Number
            Erd = Err.Description

            Msg = "Sales Order Add sub Err=" & Ern & " " & Erd
            If myRequestMsgSet IsNot Nothing Then
                fnDebug(myRequestMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                fnDebug("myRequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
            End If

            If myResponseMsgSet IsNot Nothing Then
                fnDebug(myResponseMsgSet.ToXMLString, 5, False, True, False, False, False, False, 3000000)
            Else
                fnDebug("myResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
            End If

            myRALRIRENOrdRet.StatusFromQB = "Error"
            myRALRIRENOrdRet.MessageFromQB = ex.Message

            ' Appends up to two levels of inner exception. If a level is missing, the
            ' NullReferenceException is swallowed and the message keeps what was added so far;
            ' with no inner exception it stays ex.Message alone.
            Try
                myRALRIRENOrdRet.MessageFromQB = myRALRIRENOrdRet.MessageFromQB & ". InnerException: " & ex.InnerException.ToString
                myRALRIRENOrdRet.MessageFromQB = myRALRIRENOrdRet.MessageFromQB & ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString
            Catch ey As Exception

            End Try


        Finally
            ' Runs on success and on failure, so the caller gets one header status per call
            ' carrying all three child status lists and fresh timestamps.
            myRALRIRENOrdRet.UpdateStatusHeaderCustomFields = pMySOHCFStatusLO
            myRALRIRENOrdRet.UpdateStatusLines = pMySOLStatusLO
            myRALRIRENOrdRet.UpdateStatusLineCustomFields = pMySOLCFStatusLO
            myRALRIRENOrdRet.QBCreatedDT = Now
            myRALRIRENOrdRet.QBModifiedDT = Now

            pMySOHStatusLO.Add(myRALRIRENOrdRet)

            fnDebug("Sales Order Add Sub Exit " & SalesOrderAddSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

        End Try

    End Function

    ''' <summary>
    ''' Appends one line per staged line to the caller's request object and sends nothing itself. It
    ''' returns False if any line threw, and it adds one status per line to pMySOLStatusLO in either
    ''' case.
    ''' </summary>
    Public Function SalesOrderLineAddSub(ByRef pSalesOrderAdd As ISalesOrderAdd, pMyRALRIRENOrder As SalesOrderTableChangesFromSP, ByRef pMySOLStatusLO As List(Of UpdateStatusFromQB), ByRef pMySOLCFStatusLO As List(Of UpdateStatusFromQB), Optional ByRef pOutReason As String = "") As Boolean

        SalesOrderLineAddSub = True

        Dim SODLA As ISalesOrderLineAdd
        Dim SODGA As ISalesOrderLineGroupAdd
        Dim Val As String
        Dim ErrList As String
        Dim ErrTxt As String
        Dim myRALRIRENOrdLineRet As UpdateStatusFromQB
        ' SOLineAdd is late-bound so Quantity, UnitOfMeasure, Desc and DataExtList can be set the same
        ' way on a group line or an item line. A member the object lacks throws at run time and is
        ' caught by the per-line Catch.
        Dim SOLineAdd As Object = Nothing
        Dim m_Item As ENORItemRet = ENORItemRet.orirNA

        WhereAt = "SalesOrderLineAddSub"

        RetB = 0
        pOutReason = ""

        If pMyRALRIRENOrder.Lines IsNot Nothing AndAlso pMyRALRIRENOrder.Lines.Count > 0 Then

            ' Append runs before any field is set, so a line that throws part-way stays in the
            ' request with whatever fields were set before the exception.
            For Each Line In pMyRALRIRENOrder.Lines
                Try
                    Dim oSalesOrderLine As IORSalesOrderLineAdd = pSalesOrderAdd.ORSalesOrderLineAddList.Append()

                    ' Lines with an item ListID become item or group lines. Lines without one take
                    ' the Else branch as description-only lines.
                    If Line.ItemRefListID IsNot Nothing AndAlso GetRALRIRENValue(Line.ItemRefListID).Trim <> "" Then
                        ' For a String, "= Nothing" is also true for an empty string. " Group "
                        ' trims and lowercases to "group" and builds a group line, which gets only
                        ' the group reference; rate, tax codes, and Other1/Other2 apply only to
                        ' item lines.
                        If Not Line.ItemType = Nothing AndAlso Line.ItemType.ToLower.Trim = "group" Then
                            SODGA = oSalesOrderLine.SalesOrderLineGroupAdd
                            QBSetVal(SODGA.ItemGroupRef.ListID, GetRALRIRENValue(Line.ItemRefListID), False, False, False, True)
                            SOLineAdd = SODGA
                        Else
                            SODLA = oSalesOrderLine.SalesOrderLineAdd
                            QBSetVal(SODLA.ItemRef.ListID, GetRALRIRENValue(Line.ItemRefListID), False, False, False, True)

                            Val = GetRALRIRENValue(Line.Rate)
                            If Val <> "" Then
                                If CheckNumerics(Val, 0, 99999, False, True, True, 5, False, ErrList) = False Then
                                End If
                            End If
                            QBSetVal(SODLA.ORRatePriceLevel.Rate, Val, False, False, False, True)

                            ' Both the tax code FullName and ListID are sent when both are
                            ' present.
                            If Line.SalesTaxCodeFullName IsNot Nothing AndAlso GetRALRIRENValue(Line.SalesTaxCodeFullName).Trim <> "" Then
                                QBSetVal(SODLA.SalesTaxCodeRef.FullName, GetRALRIRENValue(Line.SalesTaxCodeFullName), False, False, False, True)
                            End If

                            If Line.SalesTaxCodeListID IsNot Nothing AndAlso GetRALRIRENValue(Line.SalesTaxCodeListID).Trim <> "" Then
                                QBSetVal(SODLA.SalesTaxCodeRef.ListID, GetRALRIRENValue(Line.SalesTaxCodeListID), False, False, False, True)
                            End If

                            If Line.Other1 IsNot Nothing AndAlso GetRALRIRENValue(Line.Other1).Trim <> "" Then
                                QBSetVal(SODLA.Other1, GetRALRIRENValue(Line.Other1), False, False, False, True)
                            End If

                            If Line.Other2 IsNot Nothing AndAlso GetRALRIRENValue(Line.Other2).Trim <> "" Then
                                QBSetVal(SODLA.Other2, GetRALRIRENValue(Line.Other2), False, False, False, True)
                            End If

                            SOLineAdd = SODLA
                        End If

                        ' Quantity is set through the late-bound line object, so it applies to
                        ' group and item lines alike.
                        If Line.QuantityOrdered.HasValue AndAlso GetRALRIRENValue(Line.QuantityOrdered).Trim <> "" Then
                            Val = GetRALRIRENValue(Line.QuantityOrdered)
                            If Val <> "" Then
                                If CheckNumerics(Val, 0, 99999, False, True, True, 5, False, ErrList) = False Then
                                End If
                            End If

                            QBSetVal(SOLineAdd.Quantity, Val, False, False, False, True)
                        End If

                        ' Only for CompanyID 202 do inventory lines get this fixed
                        ' InventorySiteRef. For other companies and item types the site is left
                        ' unset.
                        If pMyRALRIRENOrder.CompanyID = 202 Then
                            If Not Line.ItemType = Nothing AndAlso Line.ItemType.ToLower.Trim = "inventory" Then
                                QBSetValFN(SOLineAdd.InventorySiteRef, "80000002-1632748412")
                            End If
                        End If

                        If Line.UOM IsNot Nothing AndAlso GetRALRIRENValue(Line.UOM).Trim <> "" Then
                            QBSetVal(SOLineAdd.UnitOfMeasure, GetRALRIRENValue(Line.UOM), False, False, False, True)
                        End If

                        If Line.Description IsNot Nothing AndAlso GetRALRIRENValue(Line.Description).Trim <> "" Then
                            QBSetVal(SOLineAdd.Desc, GetRALRIRENValue(Line.Description), False, False, False, True)
                        End If


                        ' Line custom fields are added to whichever line object SOLineAdd holds, group
                        ' or item.
                        SalesOrderLineCustomFieldsAddSub(SOLineAdd, pMyRALRIRENOrder, Line, pMySOLCFStatusLO)
                    Else
                        ' Description-only lines get their Desc, or an empty string when there is
                        ' none, and have Quantity cleared. No custom fields are added for these
                        ' lines.
                        With oSalesOrderLine.SalesOrderLineAdd
                            If Line.Description IsNot Nothing AndAlso GetRALRIRENValue(Line.Description).Trim <> "" Then
                                QBSetVal(.Desc, GetRALRIRENValue(Line.Description), False, False, False, True)
                            Else
                                .Desc.SetValue("")
                            End If
                            .Quantity.SetEmpty()
                        End With
                    End If

                    ' This status means the line was built into the request, not saved. Its QBID
                    ' is the literal "NA" because no ID comes back per line here.
                    myRALRIRENOrdLineRet = New UpdateStatusFromQB
                    myRALRIRENOrdLineRet.IDofRecordBeingUpdated = Line.SOLFSP_ID
                    myRALRIRENOrdLineRet.QBID = "NA"
                    myRALRIRENOrdLineRet.StatusFromQB = "Created the line to be added to QB"
                    pMySOLStatusLO.Add(myRALRIRENOrdLineRet)
                Catch ex As Exception
                    ' A failing line is recorded with its exception text, and the loop carries on
                    ' with the next line.
                    myRALRIRENOrdLineRet = New UpdateStatusFromQB
                    myRALRIRENOrdLineRet.IDofRecordBeingUpdated = Line.SOLFSP_ID
                    myRALRIRENOrdLineRet.QBID = "NA"
                    myRALRIRENOrdLineRet.MessageFromQB = ex.Message

                    Try
                        myRALRIRENOrdLineRet.MessageFromQB = myRALRIRENOrdLineRet.MessageFromQB & ". InnerException: " & ex.InnerException.ToString
                        myRALRIRENOrdLineRet.MessageFromQB = myRALRIRENOrdLineRet.MessageFromQB & ". InnerExceptionMessage: " & ex.InnerException.InnerException.Message.ToString
                    Catch ey As Exception

                    End Try
                    ' For example, SOHFSP_ID 42 gives "At least one line had an error. SOHID#:
                    ' 42". Each failing line rewrites the same text.
                    pOutReason = "At least one line had an error. SOHID#: " & pMyRALRIRENOrder.SOHFSP_ID.ToString
                    SalesOrderLineAddSub = False

                    pMySOLStatusLO.Add(myRALRIRENOrdLineRet)

                End Try
            Next
        End If

        fnDebug("Sales Order Line Add Sub Exit " & SalesOrderLineAddSub & " " & pOutReason, 5, False, True, False, False, False, False, 3000000)

    End Function

    ''' <summary>
    ''' Adds each staged line custom field to the DataExtList of the late-bound line object and
    ''' records one status per field in pMySOLCFStatusLO. It returns False if any field fails.
    ''' </summary>
    Public Function SalesOrderLineCustomFieldsAddSub(ByRef pMyQBSOLineAdd As Object, pMyRALRIRENOrder As SalesOrderTableChangesFromSP, pMyRALRIRENOrderLine As SOLineChangesFromSP, ByRef pMySOLCFStatusLO As List(Of UpdateStatusFromQB)) As Boolean

        SalesOrderLineCustomFieldsAddSub = True

        Dim DataExtAdd As IDataExt
        Dim Val As String = ""
        Dim myRALRIRENOrdLineRet As New UpdateStatusFromQB

        If pMyRALRIRENOrderLine.LineCustomFields IsNot Nothing AndAlso pMyRALRIRENOrderLine.LineCustomFields.Count > 0 Then
            For Each HeaderCustomField In pMyRALRIRENOrderLine.LineCustomFields

                ' Append sits outside the Try, so if it throws, the exception reaches
                ' SalesOrderLineAddSub's per-line Catch, the line is marked failed, and the
                ' remaining fields are skipped.
                DataExtAdd = pMyQBSOLineAdd.DataExtList.Append()
                Try

                    Val = ""
                    DataExtAdd.DataExtName.SetValue(HeaderCustomField.DataExtName)
                    DataExtAdd.DataExtValue.SetValue(HeaderCustomField.DataExtValue)
                    DataExtAdd.OwnerID.SetValue(0)
                    Val = "Processed - check parent record for status"
                Catch ex As Exception
                    ' Only this field is marked with the error; the loop still tries the remaining
                    ' custom fields on the line.
                    SalesOrderLineCustomFieldsAddSub = False
                    Val = "Error adding custom field to sales order line " & ex.Message & " Melvotor-IT order number: " & pMyRALRIRENOrder.RefNumber & " Order line number: " & pMyRALRIRENOrderLine.TxnLineID.ToString & " Custom field name: " & HeaderCustomField.DataExtName
                Finally
                    ' Runs on success and on failure, so each field gets one status with the
                    ' literal QBID "NA" and the text held in Val.
                    myRALRIRENOrdLineRet = New UpdateStatusFromQB

                    myRALRIRENOrdLineRet.IDofRecordBeingUpdated = HeaderCustomField.SOLCFFSP_ID
                    myRALRIRENOrdLineRet.QBID = "NA"
                    myRALRIRENOrdLineRet.StatusFromQB = Val
                    myRALRIRENOrdLineRet.QBCreatedDT = Now
                    myRALRIRENOrdLineRet.QBModifiedDT = Now
                    pMySOLCFStatusLO.Add(myRALRIRENOrdLineRet)
                    DataExtAdd = Nothing ' Clear the object
                End Try


            Next
        End If

    End Function


#End Region

End Module
End Namespace
