' Sends four kinds of list data, read through QBDAccess, to the service reached through client:
' deleted list records, payment terms, sales reps and ship methods. Each kind has its own private
' function, and each function follows the same path: query into a typed list, send a non-empty
' list to the matching client update method, pump UI messages and check bStop, then finish the
' summary in pOutReason and log it in Finally. The functions share module state. SyncIDUploadAR
' holds one sync ID per step (slot 8 deleted, 7 terms, 3 sales reps, 4 ship methods), and each
' report through UpdateSyncStatus is followed by zeroing that slot, so no step reports twice. They
' also share Common.WhereAt, bStop and RetB.
Imports Interop.QBFC16
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports System.Reflection
Imports System.Deployment.Application


Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub
    ''' <summary>
    ''' Returns True when the query succeeds and the run is not canceled, whether or not any deleted
    ''' records were found. Unlike the other three functions, its Finally sends no sync status. On
    ''' the normal path it leaves SyncIDUploadAR(8) as it found it.
    ''' </summary>
    Private Function DoUploadDeletedListSub(Optional pFromModDate As Date = #12:00:00 AM#, Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        Dim bRetBool As Boolean = True
        Dim EMsgOut As String = ""
        Dim RecCount As Integer = 0
        Dim RecText As String = ""

        Dim bResult As Boolean = False

        Common.WhereAt = "DoUploadDeletedListSub"
        Dim sListIDFilterType As Int16 = 1
        '-----------------------------------------------------------------------------------------------------------------------------
        'Get deleted Records
        '-----------------------------------------------------------------------------------------------------------------------------
        Try
            ' Filled by DeletedListQuerySub. This list is the only query result the function reads
            ' after the call.
            Dim mDeletedList As New List(Of ZaltaNex.RALRIREN.DeletedRecordFromQB)

            Dim arRefIDList(), arRefFullNameList() As String
            Dim arListDelTypeList() As Interop.QBFC16.ENListDelType
            Dim arEditSequenceList() As String
            Dim arTimeDeletedList() As DateTime, arTimeCreatedList() As DateTime
            Dim iRetNumRecs As Integer

            ' The arrays are passed in as Nothing so the query starts from empty. Nothing below
            ' reads them back.
            arRefIDList = Nothing
            arListDelTypeList = Nothing
            arRefFullNameList = Nothing
            arEditSequenceList = Nothing
            arTimeDeletedList = Nothing
            arTimeCreatedList = Nothing
            iRetNumRecs = 0

            ' pFromModDate is passed whatever gblSyncType holds, so unlike the other steps a full
            ' sync ("F") does not widen this query to Date.MinValue.
            bResult = QBDAccess.DeletedListQuerySub(Nothing,
                                                    arRefIDList,
                                                    arListDelTypeList,
                                                    arRefFullNameList,
                                                    arEditSequenceList,
                                                    arTimeDeletedList,
                                                    arTimeCreatedList,
                                                    iRetNumRecs,
                                                    pOutReason,
                                                    pFromModDate,
                                                    "",
                                                    "",
                                                    "",
                                                    mDeletedList)

            ' A False result with an empty pOutReason is taken as a user cancel, and one with text
            ' as an error. Both report on slot 8 and zero it. Exit Function inside Try still runs
            ' Finally, so the exit log is written.
            If bResult = False Then
                If pOutReason = "" Then
                    If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(8) = 0
                Else
                    If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(8) = 0
                End If
                bRetBool = False
                Exit Function
            End If
            '-----------------------------------------------------------------------------------------------------------------------------
            'Send Deleted Records to RALRIREN
            '-----------------------------------------------------------------------------------------------------------------------------
            If mDeletedList IsNot Nothing AndAlso mDeletedList.Count > 0 Then
                ' The service returns the IDs it could not match. They are only logged and do not
                ' make the step fail. RecCount still counts every record sent.
                Dim unmatchd = client.UpdateDeletedRecordsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, mDeletedList, SyncIDUploadAR(8))
                If (unmatchd IsNot Nothing) AndAlso (unmatchd.Count > 0) Then
                    Dim sDbug As String = "Unmatched IDs when deleting list items: " + String.Join(",", unmatchd)
                    Common.fnDebug(sDbug, 5, False, True, False, False, False, False, 3000000)
                End If
                RecCount = RecCount + mDeletedList.Count
            End If
            ' DoEvents lets queued UI messages run so a cancel click can set bStop. The check
            ' comes after the upload, so records already sent stay sent even when the step ends as
            ' canceled.
            Application.DoEvents()
            If bStop = True Then
                bRetBool = False
                RetB = eRetB.Canceled
                pOutReason = "Get Deleted list into: User canceled sync"
                If SyncIDUploadAR(8) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(8), "UpdateDeletedRecordsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(8) = 0
                Exit Function
            End If

            ' Reached only on full completion, so early exits add no summary. For example, 3
            ' records give "Deleted List Items: 3", which Finally appends to pOutReason.
            RecText = RecText + "Deleted List Items: " + RecCount.ToString.Trim

            '-----------------------------------------------------------------------------------------------------------------------------
            'All done
            '-----------------------------------------------------------------------------------------------------------------------------
            bRetBool = True
            If bRetBool = False Then pOutReason = "Upload failed " + EMsgOut

        Catch ex As Exception
            bRetBool = False
            ' Err.Number and Err.Description come from the VB Err object, which the Catch fills
            ' from ex. The inner Try stops a failure while building this text from escaping the
            ' handler.
            pOutReason = "Get Deleted List info Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason + ".   Message: " + ex.Message
                pOutReason = pOutReason + ".  InnerException: " + If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason + ".  InnerExceptionMessage: " + If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch exIgnore As Exception
            End Try
        Finally
            ' Finally runs on every exit, including each Exit Function above. RecText is still
            ' empty unless the summary line was reached.
            pOutReason = pOutReason + RecText

            EMsgOut = " Count=" & RecCount.ToString
            Common.fnDebug("Get Deleted List info Exit " & bRetBool & " " & pOutReason & EMsgOut, 5, False, True, False, False, False, False, 3000000)
            If intLogVerbosity >= eLogVerbosity.Debug Then
                ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Upload Deleted List info " & " " & EMsgOut, False, "", "", "", "", "", "", "Added")
            End If

            ' Clears the shared location marker so later diagnostics are not tagged with this
            ' step.
            Common.WhereAt = ""
        End Try
        Return (bRetBool)

    End Function

    ''' <summary>
    ''' Returns True only when the query succeeds, any terms sent get a "success" reply and the run
    ''' is not canceled. Every exit path leaves SyncIDUploadAR(7) at zero, because Finally reports
    ''' and clears any ID still set.
    ''' </summary>
    Private Function DoUploadTermsSub(Optional pFromModDate As Date = #12:00:00 AM#, Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        Dim bRetBool As Boolean = True
        Dim EMsgOut As String = ""
        Dim RecCount As Integer = 0
        Dim RecText As String = ""
        Dim bResult As Boolean = False

        Common.WhereAt = "DoUploadTermsSub"
        '-----------------------------------------------------------------------------------------------------------------------------
        'Get Terms
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim mPaymentTermList As New List(Of RALRIREN.PaymentTermFromQB)
        Try

            ' "F" means a full sync: Date.MinValue puts no lower bound on modification date. Any
            ' other sync type asks only for terms changed from pFromModDate.
            If gblSyncType = "F" Then
                bResult = QBDAccess.TermsQuerySub(mPaymentTermList,
                                                  "",
                                                  "",
                                                  ENActiveStatus.asAll,
                                                  Date.MinValue,
                                                  Date.MinValue,
                                                  True,
                                                  500,
                                                  "",
                                                  "",
                                                  "",
                                                  -99,
                                                  True,
                                                  "")
            Else
                bResult = QBDAccess.TermsQuerySub(mPaymentTermList,
                                                  "",
                                                  "",
                                                  ENActiveStatus.asAll,
                                                  pFromModDate,
                                                  Date.MinValue,
                                                  True,
                                                  500,
                                                  "",
                                                  "",
                                                  "",
                                                  -99,
                                                  True,
                                                  "")
            End If
            ' This uses the same cancel-or-error convention as the deleted-list step. The reason
            ' is sent here as it stands, while the Catch and Finally reports cut it to
            ' intSyncMessageMaxLength.
            If bResult = False Then
                If pOutReason = "" Then
                    If SyncIDUploadAR(7) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(7) = 0
                Else
                    If SyncIDUploadAR(7) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(7) = 0
                End If
                bRetBool = False
                Exit Function
            End If
            If mPaymentTermList IsNot Nothing AndAlso mPaymentTermList.Count > 0 Then
                ' The reply is text and is compared in lower case, so "Success" also passes. Any
                ' other reply is built into the failure reason, and the early exit skips the bStop
                ' check.
                EMsgOut = client.UpdatePaymentTermsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, mPaymentTermList, SyncIDUploadAR(7))
                RecCount = RecCount + mPaymentTermList.Count
                bRetBool = (EMsgOut.ToLower = "success")
                If bRetBool = False Then
                    pOutReason = "ERROR: Terms Upload failed " + EMsgOut
                    Exit Function
                End If
            End If
            ' Gives a cancel click a chance to set bStop. Terms already sent are not undone.
            Application.DoEvents()
            If bStop = True Then
                bRetBool = False
                RetB = eRetB.Canceled
                pOutReason = "Get Terms: User canceled sync"
                If SyncIDUploadAR(7) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(7) = 0
                Exit Function
            End If

            ' For example, 12 terms give "Terms: 12". Setting bRetBool again here makes the normal
            ' path return True even when no terms were sent.
            RecText = RecText + "Terms: " + RecCount.ToString.Trim
            bRetBool = True

        Catch ex As Exception
            ' As in the deleted-list upload, bRetBool is set to False here.
            bRetBool = False
            pOutReason = "Get Terms Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason + ".   Message: " + ex.Message
                pOutReason = pOutReason + ".  InnerException: " + If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason + ".  InnerExceptionMessage: " + If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch exIgnore As Exception
            End Try
            ' The trimmed reason is cut to at most intSyncMessageMaxLength characters. If the
            ' limit were 250, a 300-character reason would send its first 250 characters, and a
            ' 40-character one would be sent whole. Zeroing the slot next keeps Finally from
            ' sending a second status.
            If SyncIDUploadAR(7) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(7) = 0
        Finally
            pOutReason = pOutReason + RecText
            ' Reached with a non-zero ID only when no earlier path reported a status, i.e. on
            ' normal completion or a reply other than success. It sends an empty status with the
            ' reason and record summary.
            If SyncIDUploadAR(7) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(7), "UpdatePaymentTermsFromQB2RALRIREN", gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(7) = 0
            ' Uses the list size rather than RecCount, so the log shows how many terms the query
            ' returned even when the upload failed. The list is declared outside Try so it is
            ' still in scope here.
            EMsgOut = " Count=" & mPaymentTermList.Count.ToString
            If intLogVerbosity >= eLogVerbosity.Debug Then
                ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN Terms " & EMsgOut, False, "", "", "", "", "", "", "Added")
            End If
            Common.fnDebug("Update RALRIREN Terms Exit " & bRetBool & " " & pOutReason & "Upload RALRIREN Terms - count " & EMsgOut, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return (bRetBool)

    End Function
    ''' <summary>
    ''' Same path as the terms step, using slot 3 and UpdateSalesRepsFromQB2RALRIREN. Returns True
    ''' only after a successful query, a "success" reply (or nothing to send) and no cancel.
    ''' </summary>
    Private Function DoUploadSalesRepsSub(Optional pFromModDate As Date = #12:00:00 AM#, Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        Dim bRetBool As Boolean = True
        Dim EMsgOut As String = ""
        Dim RecCount As Integer = 0
        Dim RecText As String = ""
        Dim bResult As Boolean = False

        Common.WhereAt = "DoUploadSalesRepsSub"
        '-----------------------------------------------------------------------------------------------------------------------------
        'Get SalesReps
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim mSalesRepList As New List(Of RALRIREN.SalesRepFromQB)
        Try
            ' A full sync ("F") queries with no lower modification-date bound. Otherwise only
            ' sales reps changed from pFromModDate are requested.
            If gblSyncType = "F" Then
                bResult = QBDAccess.SalesRepQuerySub(mSalesRepList,
                                                     "",
                                                     "",
                                                     ENActiveStatus.asAll,
                                                     Date.MinValue,
                                                     Date.MinValue,
                                                     300,
                                                     "",
                                                     0,
                                                     "")
            Else
                bResult = QBDAccess.SalesRepQuerySub(mSalesRepList,
                                                     "",
                                                     "",
                                                     ENActiveStatus.asAll,
                                                     pFromModDate,
                                                     Date.MinValue,
                                                     300,
                                                     "",
                                                     0,
                                                     "")
            End If
            ' An empty pOutReason after a failed query is reported as a user cancel, and a filled
            ' one as an error with that text. Both zero slot 3 before exiting through Finally.
            If bResult = False Then
                If pOutReason = "" Then
                    If SyncIDUploadAR(3) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(3) = 0
                Else
                    If SyncIDUploadAR(3) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(3) = 0
                End If
                bRetBool = False
                Exit Function
            End If
            If mSalesRepList IsNot Nothing AndAlso mSalesRepList.Count > 0 Then
                ' Any reply other than "success", in any letter case, fails the step. Its text
                ' goes into pOutReason, and Finally sends the status for this case.
                EMsgOut = client.UpdateSalesRepsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, mSalesRepList, SyncIDUploadAR(3))
                RecCount = RecCount + mSalesRepList.Count
                bRetBool = (EMsgOut.ToLower = "success")
                If bRetBool = False Then
                    pOutReason = "ERROR: SalesReps Upload failed " + EMsgOut
                    Exit Function
                End If
            End If

            ' The cancel check comes after the upload, so a cancel during this step still lets the
            ' sales reps be sent.
            Application.DoEvents()
            If bStop = True Then
                bRetBool = False
                RetB = eRetB.Canceled
                pOutReason = "Get SalesReps: User canceled sync"
                If SyncIDUploadAR(3) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(3) = 0
                Exit Function
            End If
            ' Reached only on full completion. For example, 4 records give "SalesReps: 4".
            RecText = RecText + "SalesReps: " + RecCount.ToString.Trim
            bRetBool = True

        Catch ex As Exception
            bRetBool = False
            pOutReason = "Get SalesReps Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason + ".   Message: " + ex.Message
                pOutReason = pOutReason + ".  InnerException: " + If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString())
                pOutReason = pOutReason + ".  InnerExceptionMessage: " + If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString())
            Catch exIgnore As Exception
            End Try
            ' Reports the error with the reason cut to intSyncMessageMaxLength. Zeroing the slot
            ' then stops the Finally report.
            If SyncIDUploadAR(3) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(3) = 0
        Finally
            pOutReason = pOutReason + RecText
            ' Sends an empty status only when slot 3 is still set, which after the paths above
            ' means normal completion or a non-success reply.
            If SyncIDUploadAR(3) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(3), "UpdateSalesRepsFromQB2RALRIREN", gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(3) = 0
            ' The count comes from the list, so it includes queried sales reps even when the
            ' upload was rejected.
            EMsgOut = " Count=" & mSalesRepList.Count.ToString
            If intLogVerbosity >= eLogVerbosity.Debug Then
                ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN Sales Reps " & EMsgOut, False, "", "", "", "", "", "", "Added")
            End If
            Common.fnDebug("Update RALRIREN Sales Reps Exit " & bRetBool & " " & pOutReason & "Upload RALRIREN Sales Reps - count" & EMsgOut, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return (bRetBool)

    End Function
    ''' <summary>
    ''' Same path again, with slot 4 and UpdateShipMethodsFromQB2RALRIREN. On a canceled query it
    ''' also writes a debug line that the other steps do not.
    ''' </summary>
    Private Function DoUploadShipMethodsSub(Optional pFromModDate As Date = #12:00:00 AM#, Optional pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        Dim bRetBool As Boolean = True
        Dim EMsgOut As String = ""
        Dim RecCount As Integer = 0
        Dim RecText As String = ""
        Dim bResult As Boolean = False
        Common.WhereAt = "DoUploadShipMethodsSub"
        '-----------------------------------------------------------------------------------------------------------------------------
        'Get ShipMethods
        '-----------------------------------------------------------------------------------------------------------------------------
        Dim mShipMethodList As New List(Of RALRIREN.ShipMethodFromQB)
        Try
            If gblSyncType = "F" Then
                ' Full sync uses Date.MinValue as the modification bound, and incremental sync
                ' uses pFromModDate. Both request all active statuses.
                bResult = QBDAccess.ShipMethodQuerySub(mShipMethodList, "", "", Nothing, Date.MinValue, Date.MinValue, ENActiveStatus.asAll, "")
            Else
                bResult = QBDAccess.ShipMethodQuerySub(mShipMethodList, "", "", Nothing, pFromModDate, Date.MinValue, ENActiveStatus.asAll, "")
            End If
            ' A failed query with no reason text counts as a user cancel. One with text is
            ' reported as an error. Either way slot 4 is zeroed, so Finally does not send a second
            ' status.
            If bResult = False Then
                If pOutReason = "" Then
                    If SyncIDUploadAR(4) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(4) = 0
                    Common.fnDebug("Upload RALRIREN ShipMethods: User canceled sync ", 5, False, True, False, False, False, False, 3000000)
                Else
                    If SyncIDUploadAR(4) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(4) = 0
                End If
                bRetBool = False
                Exit Function
            End If
            If mShipMethodList IsNot Nothing AndAlso mShipMethodList.Count > 0 Then
                ' Compares the lower-cased reply with "success". On any other reply, pOutReason
                ' gets the failure text and Finally reports it with an empty status.
                EMsgOut = client.UpdateShipMethodsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, mShipMethodList, SyncIDUploadAR(4))
                RecCount = RecCount + mShipMethodList.Count
                bRetBool = (EMsgOut.ToLower = "success")
                If bRetBool = False Then
                    pOutReason = "ERROR: ShipMethods Upload failed " + EMsgOut
                    Exit Function
                End If
            End If

            ' Pumps UI messages so a pending cancel is seen. Ship methods already sent stay sent.
            Application.DoEvents()
            If bStop = True Then
                bRetBool = False
                RetB = eRetB.Canceled
                pOutReason = "Get ShipMethods: User canceled sync"
                If SyncIDUploadAR(4) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(4) = 0
                Exit Function
            End If
            ' For example, 2 records give "myShipMethods: 2". This is reached only when every
            ' earlier step passed.
            RecText = RecText + "myShipMethods: " + RecCount.ToString.Trim
            bRetBool = True
        Catch exA As Exception
            bRetBool = False
            pOutReason = "Do Upload Ship Methods Sub Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason + ".   Message: " + exA.Message
                pOutReason = pOutReason + ".  InnerException: " + If(exA.InnerException Is Nothing, "n/a", exA.InnerException.ToString())
                pOutReason = pOutReason + ".  InnerExceptionMessage: " + If(exA.InnerException Is Nothing OrElse exA.InnerException.InnerException Is Nothing, "n/a", exA.InnerException.InnerException.Message.ToString())
            Catch exIgnore As Exception
            End Try
            ' The message is cut to intSyncMessageMaxLength characters using the trimmed reason,
            ' so no Substring call asks for more characters than exist.
            If SyncIDUploadAR(4) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "Error", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(4) = 0
        Finally
            pOutReason = pOutReason + RecText
            ' Finally runs after every exit above. Any ID still in slot 4 gets one final report
            ' carrying pOutReason plus the summary, and is then cleared.
            If SyncIDUploadAR(4) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(4), "UpdateShipMethodsFromQB2RALRIREN", gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength, intSyncMessageMaxLength, pOutReason.Trim.Length)))
            SyncIDUploadAR(4) = 0
            ' Overwrites EMsgOut with the list size. Any reply text it held has already been
            ' copied into pOutReason on the failure path.
            EMsgOut = " Count=" & mShipMethodList.Count.ToString
            If intLogVerbosity >= eLogVerbosity.Debug Then
                ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN ShipMethods " & EMsgOut, False, "", "", "", "", "", "", "Added")
            End If
            Common.fnDebug("Update RALRIREN ShipMethods Exit " & bRetBool & " " & pOutReason & "Upload RALRIREN ShipMethods - count" & EMsgOut, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return (bRetBool)
    End Function
End Module
End Namespace
