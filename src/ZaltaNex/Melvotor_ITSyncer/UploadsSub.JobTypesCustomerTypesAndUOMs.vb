' Copies three kinds of list data from QBDAccess queries to the service client: job types,
' customer types, and unit-of-measure sets together with their units. All three functions follow
' the same sequence: query, upload if anything came back, check the stop flag, then report the
' outcome. Each function reports through client.UpdateSyncStatus using its own slot of
' SyncIDUploadAR (6, 5 and 10). It zeroes that slot right after any report, so the Finally block
' does not report a second time. All three also share gblSyncType, bStop, RetB and Common.WhereAt
' with the rest of the module.
Imports System.Collections.Generic
Imports MelvotorCommonClass
Imports System.ServiceModel
Imports System.ComponentModel
Imports System.Deployment.Application

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

#Region "Upload JobTypes"
    ''' <summary>
    ''' Returns True only when the query succeeds, any upload answers "success" and no stop was
    ''' requested. pOutReason comes back holding the error or cancel text, with the count summary
    ''' appended on success.
    ''' </summary>
    Private Function DoUploadJobTypesSub(Optional ByVal pFromModDate As Date = Nothing, Optional ByVal pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        ' The function-name variable holds the result, so both Exit Function and the final Return
        ' hand back whatever it holds at that moment.
        DoUploadJobTypesSub = True
        Dim strTmp As String = ""
        Dim intRetLocal As Integer = 0
        Dim strDebugInfo As String = ""
        Dim intCount As Integer = 0
        Dim strCount As String = ""
        Dim bRet As Boolean = False
        ' Records the current step in shared state so other module code can tell where the sync is
        ' running.
        Common.WhereAt = "DoUploadJobTypesSub"

        ' Created before the Try so the Finally block can still read its Count after an exception
        ' or an early exit.
        Dim myQBListObj As New List(Of ZaltaNex.RALRIREN.JobTypeFromQB)

        Try

            ' A full sync ("F") passes Date.MinValue for both dates; any other sync type passes
            ' pFromModDate as the fifth argument instead.
            If gblSyncType = "F" Then
                bRet = QBDAccess.JobTypeQuerySub(myQBListObj, "", "", Nothing, Date.MinValue, Date.MinValue, 2, "")

            Else
                '******************** 9/23/2011 filter changed to deleted
                bRet = QBDAccess.JobTypeQuerySub(myQBListObj, "", "", Nothing, pFromModDate, Date.MinValue, 2, "")
            End If
            ' The query call does not receive pOutReason, so this test sees the caller's value.
            ' Empty text is reported as a user cancel; any other text is sent untrimmed as the
            ' error detail.
            If Not bRet Then
                If pOutReason = "" Then
                    If SyncIDUploadAR(6) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                               gblSyncType, "User canceled sync", "")
                    End If
                    SyncIDUploadAR(6) = 0
                    strDebugInfo = "Upload RALRIREN JobTypes: User canceled sync "
                    fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
                Else
                    If SyncIDUploadAR(6) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                               gblSyncType, "Error", pOutReason)
                    End If
                    SyncIDUploadAR(6) = 0
                End If
                ' Exit Function inside Try still runs Finally. Because the slot is already zero
                ' there, no second status is posted, and the empty strCount adds nothing to
                ' pOutReason.
                DoUploadJobTypesSub = False
                Exit Function
            End If

            ' An empty result skips the upload and still counts as success, so zero records
            ' produce "JobTypes: 0" in the summary.
            If myQBListObj IsNot Nothing AndAlso myQBListObj.Count > 0 Then
                ' Sends the whole list in one call along with the sync id held in slot 6.
                strTmp = client.UpdateJobTypesFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, myQBListObj, SyncIDUploadAR(6))
                intCount += myQBListObj.Count

                ' The comparison ignores case, so "Success" and "SUCCESS" both pass; any other
                ' reply text is copied into pOutReason.
                DoUploadJobTypesSub = (strTmp.ToLower = "success")
                If Not DoUploadJobTypesSub Then
                    pOutReason = "ERROR: JobTypes Upload failed " & strTmp
                    If SyncIDUploadAR(6) > 0 Then
                        ' Sends at most intSyncMessageMaxLength characters of the trimmed reason.
                        ' For example, with a limit of 50 and an 80-character reason, only the
                        ' first 50 characters go out.
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                                gblSyncType, "Error",
                                                pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                                intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    End If
                    SyncIDUploadAR(6) = 0
                    Exit Function
                End If
            End If
            ' Lets pending window messages run, such as a click that sets bStop, before the check
            ' below. By then any upload has already been sent.
            Application.DoEvents()

            ' Stopping here sets RetB to Canceled for the caller and replaces pOutReason with the
            ' cancel text.
            If bStop Then
                DoUploadJobTypesSub = False
                RetB = eRetB.Canceled
                pOutReason = "Get JobTypes: User canceled sync"
                If SyncIDUploadAR(6) > 0 Then
                    client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                           gblSyncType, "User canceled sync", "")
                End If
                SyncIDUploadAR(6) = 0
                Exit Function
            End If

            ' strCount is set only on this path, so only a successful run gets the count appended
            ' in Finally.
            strCount = strCount & "JobTypes: " & intCount.ToString.Trim
            DoUploadJobTypesSub = True
        Catch ex As Exception
            ' Err.Number and Err.Description come from the VB runtime Err object, which reflects
            ' the caught exception.
            pOutReason = "Do Upload JobTypes Sub Err=" & Err.Number & " " & Err.Description
            ' The inner Try keeps a failure while building the text from escaping the Catch;
            ' whatever was built before it stays in pOutReason.
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing,
                                                                           ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch ex2 As Exception
            End Try
            If SyncIDUploadAR(6) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                        gblSyncType, "Error",
                                        pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(6) = 0
        Finally
            ' Runs on every exit. Only on success is the slot still nonzero here, so this is where
            ' the success status is posted, with an empty status and a message such as the
            ' caller's text plus "JobTypes: 12".
            pOutReason = pOutReason & strCount
            If SyncIDUploadAR(6) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(6), "UpdateJobTypesFromQB2RALRIREN",
                                        gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(6) = 0
            ' On a failed query this counts whatever the query left in the list.
            strTmp = " Count=" & myQBListObj.Count.ToString
            strDebugInfo = "INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN JobTypes " & strTmp
            WriteLog(strDebugInfo, False, "", "", "", "", "", "", "Added")
            ' The Boolean result concatenates as "True" or "False" in the debug line.
            strDebugInfo = "Update RALRIREN JobTypes Exit " & DoUploadJobTypesSub & " " & pOutReason & "Upload RALRIREN JobTypes - count" & strTmp
            fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return DoUploadJobTypesSub
    End Function
#End Region

#Region "Upload CustomerTypes"
    ''' <summary>
    ''' Follows the same flow and result rules as the job-type upload, but uses slot 5 of
    ''' SyncIDUploadAR and UpdateCustomerTypesFromQB2RALRIREN.
    ''' </summary>
    Private Function DoUploadCustomerTypesSub(Optional ByVal pFromModDate As Date = Nothing, Optional ByVal pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        DoUploadCustomerTypesSub = True
        Dim strTmp As String = ""
        Dim intRetLocal As Integer = 0
        Dim strDebugInfo As String = ""
        Dim intCount As Integer = 0
        Dim strCount As String = ""
        Dim bRet As Boolean = False
        Common.WhereAt = "DoUploadCustomerTypesSub"

        ' Declared outside the Try so the Finally block can log its Count on every exit.
        Dim myQBListObj As New List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB)

        Try

            ' As with job types, only a full sync drops pFromModDate in favour of Date.MinValue.
            If gblSyncType = "F" Then
                bRet = QBDAccess.CustomerTypeQuerySub(myQBListObj, "", "", Nothing, Date.MinValue, Date.MinValue, 2, "")

            Else
                '******************** 9/23/2011 filter changed to deleted
                bRet = QBDAccess.CustomerTypeQuerySub(myQBListObj, "", "", Nothing, pFromModDate, Date.MinValue, 2, "")
            End If
            If Not bRet Then
                ' An empty pOutReason from the caller marks this failure as a user cancel rather
                ' than an error.
                If pOutReason = "" Then
                    If SyncIDUploadAR(5) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                               gblSyncType, "User canceled sync", "")
                    End If
                    SyncIDUploadAR(5) = 0
                    strDebugInfo = "Upload RALRIREN CustomerTypes: User canceled sync "
                    fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
                Else
                    If SyncIDUploadAR(5) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                               gblSyncType, "Error", pOutReason)
                    End If
                    SyncIDUploadAR(5) = 0
                End If
                ' The Finally block still runs after this exit, but posts nothing because slot 5
                ' was just cleared.
                DoUploadCustomerTypesSub = False
                Exit Function
            End If

            ' No customer types means no upload call, an unchanged True result and a summary of
            ' "CustomerTypes: 0".
            If myQBListObj IsNot Nothing AndAlso myQBListObj.Count > 0 Then
                strTmp = client.UpdateCustomerTypesFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, myQBListObj, SyncIDUploadAR(5))
                intCount += myQBListObj.Count

                ' Any reply other than "success", in any letter case, becomes the failure text.
                DoUploadCustomerTypesSub = (strTmp.ToLower = "success")
                If Not DoUploadCustomerTypesSub Then
                    pOutReason = "ERROR: CustomerTypes Upload failed " & strTmp
                    If SyncIDUploadAR(5) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                                gblSyncType, "Error",
                                                pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                                intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    End If
                    SyncIDUploadAR(5) = 0
                    Exit Function
                End If
            End If
            ' Gives the UI a chance to set bStop; the upload above has already gone through.
            Application.DoEvents()

            ' Cancelling after the upload still reports the run as False with RetB set to
            ' Canceled.
            If bStop Then
                DoUploadCustomerTypesSub = False
                RetB = eRetB.Canceled
                pOutReason = "Get CustomerTypes: User canceled sync"
                If SyncIDUploadAR(5) > 0 Then
                    client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                           gblSyncType, "User canceled sync", "")
                End If
                SyncIDUploadAR(5) = 0
                Exit Function
            End If

            strCount = strCount & "CustomerTypes: " & intCount.ToString.Trim
            DoUploadCustomerTypesSub = True
        Catch ex As Exception
            ' Err reflects the exception caught here, so its number and description lead the
            ' message.
            pOutReason = "Do Upload CustomerTypes Sub Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing,
                                                                           ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch ex2 As Exception
            End Try
            ' This report truncates the reason to intSyncMessageMaxLength, unlike the
            ' query-failure report above.
            If SyncIDUploadAR(5) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                        gblSyncType, "Error",
                                        pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(5) = 0
        Finally
            ' The summary is appended only when the success path set strCount; the success status
            ' is posted here because slot 5 is still set.
            pOutReason = pOutReason & strCount
            If SyncIDUploadAR(5) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(5), "UpdateCustomerTypesFromQB2RALRIREN",
                                        gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(5) = 0
            ' The logged count is the list size, whether or not the upload ran.
            strTmp = " Count=" & myQBListObj.Count.ToString
            strDebugInfo = "INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN CustomerTypes " & strTmp
            WriteLog(strDebugInfo, False, "", "", "", "", "", "", "Added")
            strDebugInfo = "Update RALRIREN CustomerTypes Exit " & DoUploadCustomerTypesSub & " " & pOutReason & "Upload RALRIREN CustomerTypes - count" & strTmp
            fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return DoUploadCustomerTypesSub
    End Function
#End Region

#Region "Upload UOMs"
    ''' <summary>
    ''' Follows the same flow as the other two uploads, but a single query fills two lists and the
    ''' reports use slot 10 of SyncIDUploadAR.
    ''' </summary>
    Private Function DoUploadUOMsSub(Optional ByVal pFromModDate As Date = Nothing, Optional ByVal pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean
        DoUploadUOMsSub = True
        Dim strTmp As String = ""
        Dim intRetLocal As Integer = 0
        Dim strDebugInfo As String = ""
        Dim intCount As Integer = 0
        Dim strCount As String = ""
        Dim bRet As Boolean = False
        Common.WhereAt = "DoUploadUOMsSub"

        ' Unit-of-measure sets and their units are filled together by one UOMQuerySub call and
        ' uploaded together.
        Dim myQBListObj1 As New List(Of ZaltaNex.RALRIREN.UOMSetFromQB)
        Dim myQBListObj2 As New List(Of ZaltaNex.RALRIREN.UOMUnitFromQB)

        Try

            ' As in the other uploads, only a full sync drops pFromModDate in favour of
            ' Date.MinValue.
            If gblSyncType = "F" Then
                bRet = QBDAccess.UOMQuerySub(myQBListObj1, myQBListObj2, "", "", Nothing, Date.MinValue, Date.MinValue, 2, "")

            Else
                '******************** 9/23/2011 filter changed to deleted
                bRet = QBDAccess.UOMQuerySub(myQBListObj1, myQBListObj2, "", "", Nothing,
                                        pFromModDate, Date.MinValue, 2, "")
            End If
            If Not bRet Then
                ' An empty pOutReason here is reported as a user cancel; otherwise its text goes
                ' out as the error.
                If pOutReason = "" Then
                    If SyncIDUploadAR(10) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                               gblSyncType, "User canceled sync", "")
                    End If
                    SyncIDUploadAR(10) = 0
                    strDebugInfo = "Upload RALRIREN UOMs: User canceled sync "
                    fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
                Else
                    If SyncIDUploadAR(10) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                               gblSyncType, "Error", pOutReason)
                    End If
                    SyncIDUploadAR(10) = 0
                End If
                DoUploadUOMsSub = False
                Exit Function
            End If

            ' Only the sets list gates the upload. If no sets come back, nothing is sent even when
            ' the units list has entries.
            If myQBListObj1 IsNot Nothing AndAlso myQBListObj1.Count > 0 Then
                strTmp = client.UpdateUOMSetsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, myQBListObj1, myQBListObj2, SyncIDUploadAR(10))
                ' The count covers sets only; units are not added, so 3 sets with 10 units give
                ' "UOMs: 3".
                intCount += myQBListObj1.Count

                ' The sets and units are accepted or rejected together by this single reply.
                DoUploadUOMsSub = (strTmp.ToLower = "success")
                If Not DoUploadUOMsSub Then
                    pOutReason = "ERROR: UOMs Upload failed " & strTmp
                    If SyncIDUploadAR(10) > 0 Then
                        client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                                gblSyncType, "Error",
                                                pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                                intSyncMessageMaxLength, pOutReason.Trim.Length)))
                    End If
                    SyncIDUploadAR(10) = 0
                    Exit Function
                End If
            End If
            ' Lets a stop request reach bStop after the upload has been sent.
            Application.DoEvents()

            ' The cancel text and RetB value are set even though the upload itself may have
            ' succeeded.
            If bStop Then
                DoUploadUOMsSub = False
                RetB = eRetB.Canceled
                pOutReason = "Get UOMs: User canceled sync"
                If SyncIDUploadAR(10) > 0 Then
                    client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                           gblSyncType, "User canceled sync", "")
                End If
                SyncIDUploadAR(10) = 0
                Exit Function
            End If

            strCount = strCount & "UOMs: " & intCount.ToString.Trim
            DoUploadUOMsSub = True
        Catch ex As Exception
            ' The message starts from the Err object, which carries the caught exception's number
            ' and description.
            pOutReason = "Do Upload UOMs Sub Err=" & Err.Number & " " & Err.Description
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing,
                                                                           ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch ex2 As Exception
            End Try
            If SyncIDUploadAR(10) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                        gblSyncType, "Error",
                                        pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                                                                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(10) = 0
        Finally
            ' On success slot 10 is still set, so the final status carrying "UOMs: n" is posted
            ' here; every other exit cleared the slot earlier.
            pOutReason = pOutReason & strCount
            If SyncIDUploadAR(10) > 0 Then
                client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(10), "UpdateUOMSetsFromQB2RALRIREN",
                                        gblSyncType, "", pOutReason.Trim.Substring(0, If(pOutReason.Trim.Length > intSyncMessageMaxLength,
                        intSyncMessageMaxLength, pOutReason.Trim.Length)))
            End If
            SyncIDUploadAR(10) = 0
            ' Like the summary, the logged count reflects sets only, not units.
            strTmp = " Count=" & myQBListObj1.Count.ToString
            strDebugInfo = "INFO" & vbTab & vbTab & vbTab & "Upload RALRIREN UOMs " & strTmp
            WriteLog(strDebugInfo, False, "", "", "", "", "", "", "Added")
            strDebugInfo = "Update RALRIREN UOMs Exit " & DoUploadUOMsSub & " " & pOutReason & "Upload RALRIREN UOMs - count" & strTmp
            ' The exit line records the result, the full reason text and the set count.
            fnDebug("" & strDebugInfo, 5, False, True, False, False, False, False, 3000000)
        End Try
        Return DoUploadUOMsSub
    End Function
#End Region

End Module
End Namespace
