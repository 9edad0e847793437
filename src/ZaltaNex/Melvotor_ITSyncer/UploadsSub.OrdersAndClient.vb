' Uploads sales orders and purchase orders, read through QBDAccess, to the RALRIREN service in
' repeated batches, and builds that service's client with enlarged message limits. Each upload
' function is gated by a DoUploadAR flag. On each loop pass it reads one batch into four fresh
' lists (headers, header custom fields, lines, line custom fields), posts any non-empty batch
' through the shared client, and shows the running count on formMain. A SyncIDUploadAR slot holds
' the sync id passed to every service call; it is reported with a status and then zeroed whenever
' a run is canceled or the query fails. The shared bStop flag is polled after DoEvents to stop
' work, and RetB records the cancellation.
Imports Microsoft.VisualBasic
Imports System.Web

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

    ''' <summary>
    ''' Returns True when DoUploadAR(23) switches the upload off or every batch is accepted, and
    ''' False on a stop, a failed query, a rejected batch or an exception. A full sync (gblSyncType
    ''' "F") filters by the shared FromTxnDateTime, while any other type filters by pFromModDate.
    ''' pOutReason is cleared when the upload runs and then carries the failure reason, with the
    ''' summary count appended in Finally.
    ''' </summary>
    Private Function DoUploadSalesOrders(Optional ByVal pFromModDate As String = "",
                                              Optional ByVal pFromModTime As String = "",
                                              Optional ByVal pFromTxnDate As String = "",
                                              Optional ByRef pOutReason As String = "") As Boolean
        Dim lcReturn As Boolean = True
        Dim lcUpdateResponse As String = ""
        ' Starts above zero so the loop runs at least once; it is passed into every query, and the
        ' loop ends only when it is left at zero or below or an exit path is taken.
        Dim lcDoneReadingQB As Integer = 9999
        Dim bQBCancelClicked As String = ""
        Dim bQBConnectionOpened As Boolean = False
        Dim lcSummaryOfWork As String = ""
        Dim lcNbrInBatch As Integer = 0
        Common.WhereAt = "DoUploadSalesOrders"

        Try
            ' Lets pending window messages run, so any handler that sets bStop gets its chance
            ' before the flag is tested.
            Application.DoEvents()
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If

            ' Slot 23 of DoUploadAR gates sales orders, while slot 14 of SyncIDUploadAR holds
            ' their sync id; with the gate off nothing is uploaded and the result stays True.
            If DoUploadAR(23) = True Then
                formMain.lblMsg.Text = "Doing Upload SalesOrders Sync "
                formMain.lblMsg.Refresh()
                Common.fnDebug("UpdateSalesOrdersFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(14), 5)
                ' Cleared before querying so that an empty reason after a failed query can be read
                ' as a user cancel and a non-empty one as an error.
                pOutReason = ""
                Do While lcDoneReadingQB > 0
                    ' New lists on every pass, so each service call receives only the records read
                    ' in that pass.
                    Dim lcSalesOrderHeaderFromQB As New List(Of RALRIREN.SalesOrderHeaderFromQB)
                    Dim lcSalesOrderHeaderCustomFieldFromQB As New List(Of RALRIREN.SalesOrderHeaderCustomFieldFromQB)
                    Dim lcSalesOrderLineFromQB As New List(Of RALRIREN.SalesOrderLineFromQB)
                    Dim lcSalesOrderLineCustomFieldFromQB As New List(Of RALRIREN.SalesOrderLineCustomFieldFromQB)
                    ' A full sync passes FromTxnDateTime as the date filter; any other type passes
                    ' pFromModDate one argument later and leaves that first slot empty.
                    If gblSyncType = "F" Then
                        bQBConnectionOpened =
                        QBDAccess.SalesOrderQuerySub(lcSalesOrderHeaderFromQB, lcSalesOrderHeaderCustomFieldFromQB, lcSalesOrderLineFromQB, lcSalesOrderLineCustomFieldFromQB,
                                                 "", Interop.QBFC16.ENActiveStatus.asAll,
                                                 "", "", CStr(FromTxnDateTime), "", "", "",
                                                 "", True, IterationMax, 0,
                                                False, False, "", "",
                                                bQBCancelClicked, lcDoneReadingQB, True, False, pOutReason)
                    Else
                        bQBConnectionOpened =
                        QBDAccess.SalesOrderQuerySub(lcSalesOrderHeaderFromQB, lcSalesOrderHeaderCustomFieldFromQB, lcSalesOrderLineFromQB, lcSalesOrderLineCustomFieldFromQB,
                                                 "", Interop.QBFC16.ENActiveStatus.asAll,
                                                 "", "", "", pFromModDate, "", "",
                                                 "", True, IterationMax, 0,
                                                False, False, "", "",
                                                bQBCancelClicked, lcDoneReadingQB, True, False, pOutReason)
                    End If
                    ' A failed query with no reason is reported as a user cancel, and one with a
                    ' reason as an error. The sync id is zeroed so the > 0 guards skip any later
                    ' status report for it. Exit Function still runs Finally, with an empty
                    ' summary.
                    If Not bQBConnectionOpened Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(14), "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            SyncIDUploadAR(14) = 0
                        Else
                            If SyncIDUploadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(14), "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            SyncIDUploadAR(14) = 0
                        End If
                        lcReturn = False
                        Exit Function
                    End If
                    ' An empty batch makes no service call; the loop just continues until
                    ' lcDoneReadingQB is zero or below.
                    If Not lcSalesOrderHeaderFromQB Is Nothing AndAlso lcSalesOrderHeaderFromQB.Count > 0 Then
                        lcUpdateResponse = client.UpdateSalesOrdersFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW,
                                                            lcSalesOrderHeaderFromQB, lcSalesOrderHeaderCustomFieldFromQB, lcSalesOrderLineFromQB, lcSalesOrderLineCustomFieldFromQB,
                                                            SyncIDUploadAR(14))
                        ' Added before the response is checked, so a rejected batch is still
                        ' counted in the summary.
                        lcNbrInBatch += lcSalesOrderHeaderFromQB.Count
                        ' Only the text "success", in any letter case, counts as accepted; any
                        ' other response fails the run.
                        lcReturn = (lcUpdateResponse.ToLower = "success")
                        ' Exit Do skips the stop check and the status update but still reaches the
                        ' summary line. Example: two accepted batches of 20 and a rejected third
                        ' of 20 leave lcNbrInBatch at 60, so pOutReason ends as the error text
                        ' plus the response plus "SalesOrders: 60", with no separator.
                        If Not lcReturn Then pOutReason = "ERROR: Sales Orders Upload failed " & lcUpdateResponse : Exit Do
                        formMain.lblMsg.Text = "Doing Upload Sales Orders Sync - " & lcNbrInBatch.ToString.Trim & " uploaded so far"
                        formMain.lblMsg.Refresh()
                        If booFullUploadSyncOfSpecificEntity Then
                            formMain.cmdDoSyncFULLSalesOrders.Text = "Sales Orders (" & lcNbrInBatch.ToString.Trim & ")"
                            formMain.lblMsg.Refresh()
                        End If
                    End If
                    Application.DoEvents()
                    ' A stop between batches reports a user cancel and zeroes the sync id; exiting
                    ' here bypasses the summary line, so no count is appended even if batches were
                    ' already uploaded.
                    If bStop Then
                        lcReturn = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get SalesOrders: User canceled sync"
                        If SyncIDUploadAR(14) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(14), "UpdateSalesOrdersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(14) = 0
                        Exit Function
                    End If
                Loop
                lcSummaryOfWork &= "SalesOrders: " & lcNbrInBatch.ToString.Trim
            End If
            ' An unchecked stop reaches this point only after Exit Do or with the gate off; the
            ' check after the final DoEvents also catches a stop raised during that last message
            ' pump.
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If

            Application.DoEvents()
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If
        Catch ex As Exception
            lcReturn = False
            ' Err.Number and Err.Description reflect the caught exception; this replaces any
            ' earlier reason, and the summary is still appended in Finally.
            pOutReason = "Do Upload Sales Orders Err=" & Err.Number & " " & Err.Description
        Finally
            ' Finally runs on every exit, including Return and Exit Function, so the summary is
            ' always appended, and on early returns it is empty.
            pOutReason &= lcSummaryOfWork
            formMain.lblMsg.Text = "Doing Upload Sales Orders Sync Completed "
            formMain.lblMsg.Refresh()
            Common.fnDebug("Do Upload Sales Orders Exit " & lcReturn & " " & pOutReason, 5)
        End Try
        Return lcReturn

    End Function

    ''' <summary>
    ''' Follows the same flow and return rules as DoUploadSalesOrders, using DoUploadAR slot 24,
    ''' SyncIDUploadAR slot 15 and the purchase order service call.
    ''' </summary>
    Private Function DoUploadPurchaseOrders(Optional ByVal pFromModDate As String = "",
                                              Optional ByVal pFromModTime As String = "",
                                              Optional ByVal pFromTxnDate As String = "",
                                              Optional ByRef pOutReason As String = "") As Boolean
        Dim lcReturn As Boolean = True
        Dim lcUpdateResponse As String = ""
        Dim lcDoneReadingQB As Integer = 9999
        Dim bQBCancelClicked As String = ""
        Dim bQBConnectionOpened As Boolean = False
        Dim lcSummaryOfWork As String = ""
        Dim lcNbrInBatch As Integer = 0
        Common.WhereAt = "DoUploadPurchaseOrders"

        Try
            Application.DoEvents()
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If

            If DoUploadAR(24) = True Then
                formMain.lblMsg.Text = "Doing Upload PurchaseOrders Sync "
                formMain.lblMsg.Refresh()
                Common.fnDebug("UpdatePurchaseOrdersFromQB2RALRIREN Update Sync Status set " & SyncIDUploadAR(15), 5)
                pOutReason = ""
                Do While lcDoneReadingQB > 0
                    Dim lcPurchaseOrderHeaderFromQB As New List(Of RALRIREN.PurchaseOrderHeaderFromQB)
                    Dim lcPurchaseOrderHeaderCustomFieldFromQB As New List(Of RALRIREN.PurchaseOrderHeaderCustomFieldFromQB)
                    Dim lcPurchaseOrderLineFromQB As New List(Of RALRIREN.PurchaseOrderLineFromQB)
                    Dim lcPurchaseOrderLineCustomFieldFromQB As New List(Of RALRIREN.PurchaseOrderLineCustomFieldFromQB)
                    ' Unlike sales orders, a full sync here passes no date filter at all; other
                    ' sync types pass pFromModDate as the third string argument. This query also
                    ' takes one fewer string argument before the True flag.
                    If gblSyncType = "F" Then
                        bQBConnectionOpened =
                        QBDAccess.PurchaseOrderQuerySub(lcPurchaseOrderHeaderFromQB, lcPurchaseOrderHeaderCustomFieldFromQB, lcPurchaseOrderLineFromQB, lcPurchaseOrderLineCustomFieldFromQB,
                                                 "", Interop.QBFC16.ENActiveStatus.asAll,
                                                 "", "", "", "", "", "",
                                                 True, IterationMax, 0,
                                                False, False, "", "",
                                                bQBCancelClicked, lcDoneReadingQB, True, False, pOutReason)
                    Else
                        bQBConnectionOpened =
                        QBDAccess.PurchaseOrderQuerySub(lcPurchaseOrderHeaderFromQB, lcPurchaseOrderHeaderCustomFieldFromQB, lcPurchaseOrderLineFromQB, lcPurchaseOrderLineCustomFieldFromQB,
                                                 "", Interop.QBFC16.ENActiveStatus.asAll,
                                                 "", "", pFromModDate, "", "", "",
                                                 True, IterationMax, 0,
                                                False, False, "", "",
                                                bQBCancelClicked, lcDoneReadingQB, True, False, pOutReason)
                    End If
                    If Not bQBConnectionOpened Then
                        If pOutReason = "" Then
                            If SyncIDUploadAR(15) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(15), "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                            SyncIDUploadAR(15) = 0
                        Else
                            If SyncIDUploadAR(15) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(15), "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                            SyncIDUploadAR(15) = 0
                        End If
                        lcReturn = False
                        Exit Function
                    End If
                    If Not lcPurchaseOrderHeaderFromQB Is Nothing AndAlso lcPurchaseOrderHeaderFromQB.Count > 0 Then
                        lcUpdateResponse = client.UpdatePurchaseOrdersFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW,
                                                            lcPurchaseOrderHeaderFromQB, lcPurchaseOrderHeaderCustomFieldFromQB, lcPurchaseOrderLineFromQB, lcPurchaseOrderLineCustomFieldFromQB,
                                                            SyncIDUploadAR(15))
                        lcNbrInBatch += lcPurchaseOrderHeaderFromQB.Count
                        lcReturn = (lcUpdateResponse.ToLower = "success")
                        ' A rejected batch leaves the loop as it does for sales orders, so it is
                        ' already counted in the summary.
                        If Not lcReturn Then pOutReason = "ERROR: Purchase Orders Upload failed " & lcUpdateResponse : Exit Do
                        formMain.lblMsg.Text = "Doing Upload Purchase Orders Sync - " & lcNbrInBatch.ToString.Trim & " uploaded so far"
                        formMain.lblMsg.Refresh()
                        If booFullUploadSyncOfSpecificEntity Then
                            formMain.cmdDoSyncFULLPurchaseOrders.Text = "Purchase Orders (" & lcNbrInBatch.ToString.Trim & ")"
                            formMain.lblMsg.Refresh()
                        End If
                    End If
                    Application.DoEvents()
                    If bStop Then
                        lcReturn = False
                        RetB = eRetB.Canceled
                        pOutReason = "Get PurchaseOrders: User canceled sync"
                        If SyncIDUploadAR(15) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(15), "UpdatePurchaseOrdersFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                        SyncIDUploadAR(15) = 0
                        Exit Function
                    End If
                Loop
                lcSummaryOfWork &= "PurchaseOrders: " & lcNbrInBatch.ToString.Trim
            End If
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If

            Application.DoEvents()
            If bStop Then
                RetB = eRetB.Canceled
                lcReturn = False
                Return False
            End If
        Catch ex As Exception
            lcReturn = False
            pOutReason = "Do Upload Purchase Orders Err=" & Err.Number & " " & Err.Description
        Finally
            pOutReason &= lcSummaryOfWork
            formMain.lblMsg.Text = "Doing Upload Purchase Orders Sync Completed "
            formMain.lblMsg.Refresh()
            Common.fnDebug("Do Upload Purchase Orders Exit " & lcReturn & " " & pOutReason, 5)
        End Try
        Return lcReturn

    End Function

End Module

Class Utilities
    ''' <summary>
    ''' Builds the service client from the "RALRIREN_QB_2015-06" endpoint configuration. It raises size
    ''' limits to Int32.MaxValue and the send timeout to 15 minutes so large batches are not
    ''' rejected.
    ''' </summary>
    Public Shared Function CreateCISMQBClient() As RALRIREN.RALRIREN_V0001_001_QBClient
        ' The endpoint name selects the address and binding from application configuration;
        ' construction fails if no endpoint of that name is configured.
        Dim lcClientObject As New RALRIREN.RALRIREN_V0001_001_QBClient("RALRIREN_QB_2015-06")

        Dim maxMessageSize = Int32.MaxValue
        Dim maxBufferPoolSize = Int32.MaxValue
        Dim maxStringContentLength = Int32.MaxValue

        ' The https branch is chosen by a case-insensitive substring test anywhere in the address.
        ' It throws away the configured binding and builds a binary-encoded custom binding, so
        ' other configured binding settings do not apply there.
        If lcClientObject.Endpoint.Address.ToString().ToLower().Contains("https") Then
            Dim binaryMessageEncoding = New System.ServiceModel.Channels.BinaryMessageEncodingBindingElement()
            Dim httpsTransport = New System.ServiceModel.Channels.HttpsTransportBindingElement()
            httpsTransport.MaxReceivedMessageSize = maxMessageSize
            httpsTransport.MaxBufferSize = maxBufferPoolSize
            ' Only the string-length quota is raised on this path; array, depth and other reader
            ' quotas keep their defaults, unlike the plain-http branch.
            binaryMessageEncoding.ReaderQuotas.MaxStringContentLength = maxStringContentLength
            Dim binaryHttpsBinding = New System.ServiceModel.Channels.CustomBinding(binaryMessageEncoding, httpsTransport)
            binaryHttpsBinding.SendTimeout = TimeSpan.FromMinutes(15)
            lcClientObject.Endpoint.Binding = binaryHttpsBinding
        Else
            ' Override generated client with increased buffer for returned message size
            DirectCast(lcClientObject.Endpoint.Binding, System.ServiceModel.BasicHttpBinding).MaxReceivedMessageSize = maxMessageSize
            ' Each cast throws InvalidCastException if the configured binding for a non-https
            ' address is not a BasicHttpBinding.
            DirectCast(lcClientObject.Endpoint.Binding, System.ServiceModel.BasicHttpBinding).MaxBufferSize = maxBufferPoolSize
            DirectCast(lcClientObject.Endpoint.Binding, System.ServiceModel.BasicHttpBinding).SendTimeout = TimeSpan.FromMinutes(15)

            Dim readerQuotas = New Xml.XmlDictionaryReaderQuotas
            readerQuotas.MaxStringContentLength = maxStringContentLength
            readerQuotas.MaxArrayLength = maxStringContentLength
            readerQuotas.MaxBytesPerRead = maxStringContentLength
            readerQuotas.MaxDepth = maxStringContentLength
            readerQuotas.MaxNameTableCharCount = maxStringContentLength
            ' Sets ReaderQuotas through reflection, with the same effect as assigning the
            ' property; the new object replaces every configured quota, not only the raised ones.
            DirectCast(lcClientObject.Endpoint.Binding, System.ServiceModel.BasicHttpBinding).GetType.GetProperty("ReaderQuotas").SetValue(DirectCast(lcClientObject.Endpoint.Binding, System.ServiceModel.BasicHttpBinding), readerQuotas, Nothing)
        End If

        ' A new client is built on every call, and the caller owns it.
        Return lcClientObject
    End Function


End Class
End Namespace
