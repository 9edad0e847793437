' Uploads price levels from the desktop accounting data, read through the QBFC16 interop, to the
' remote service in batches, returning True on success and passing reason text back through
' pOutReason. A full sync (gblSyncType "F") queries every price level, while other sync types pass
' pFromModDate as the modified-from filter. Each batch is converted by
' PopulateRALRIRENPriceLevelData and sent with UpdatePriceLevelsFromQB2RALRIREN, and any reply
' other than "success" ends the loop. Query failures and cancellation report status against
' SyncIDUploadAR(2) and then set it to 0. The Finally block adds the count to the reason and
' writes the debug and log entries on every exit.
Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module UploadsSub

    Private Function DoUploadPriceLevelsSub(Optional ByVal pFromModDate As String = "", Optional ByVal pFromModTime As String = "", Optional ByRef pOutReason As String = "") As Boolean

        ' Starts as True so that a query returning no price levels still counts as success; only
        ' the failure paths set it to False.
        DoUploadPriceLevelsSub = True
        Dim jRes As String = ""

        Dim lRecCount As Integer = 0
        Dim jHtmlF As String = ""
        Dim bFlat As Boolean = False

        Dim iPriceLevelList As Interop.QBFC16.IPriceLevelRetList = Nothing

        Dim bResult As Boolean = False

        ' WhereAt holds the running routine's name while it works, and the Finally block resets it
        ' to "".
        WhereAt = "DoUploadPriceLevelsSub"
        Try

            If gblSyncType = "F" Then
                bResult = QBDAccess.PriceLevelQuerySub("", Interop.QBFC16.ENActiveStatus.asAll, "", "", "", "", "", "", True, 500, 0, False, False, iPriceLevelList, "", "", "", -99, True, pOutReason)
            Else
                bResult = QBDAccess.PriceLevelQuerySub("", Interop.QBFC16.ENActiveStatus.asAll, "", "", pFromModDate, "", "", "", True, 500, 0, False, False, iPriceLevelList, "", "", "", -99, True, pOutReason)
            End If
            If Not bResult Then
                ' After a failed query, an empty reason is reported as a user cancel and a
                ' non-empty one as "Error" with that reason. SyncIDUploadAR(2) is zeroed in both
                ' cases, so later status updates in this method skip it.
                If pOutReason = "" Then
                    If SyncIDUploadAR(2) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                    SyncIDUploadAR(2) = 0
                Else
                    If SyncIDUploadAR(2) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "Error", pOutReason)
                    SyncIDUploadAR(2) = 0
                End If
                DoUploadPriceLevelsSub = False
                GoTo Exit_Function
            End If

            If Not iPriceLevelList Is Nothing AndAlso iPriceLevelList.Count > 0 Then
                Dim i As Short = 0
                Dim BatchSize As Short = 10
                ' The loop only ends if PopulateRALRIRENPriceLevelData moves i forward; each call
                ' takes up to BatchSize (10) entries starting at i.
                Do Until i > iPriceLevelList.Count - 1
                    ' New lists on each pass mean a batch carries only its own entries; for
                    ' example, 23 price levels go out as batches of 10, 10 and 3.
                    Dim PriceLevelList As New List(Of RALRIREN.PriceLevelFromQB)
                    Dim PriceLevelPerItemList As New List(Of RALRIREN.PriceLevelPerItemFromQB)
                    If Not QBDAccess.PopulateRALRIRENPriceLevelData(iPriceLevelList, PriceLevelList, PriceLevelPerItemList, BatchSize, i, pOutReason, "", "") Then
                        If pOutReason <> " " Then
                            fnDebug("PopulateRALRIRENPriceLevelData failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                        End If
                        DoUploadPriceLevelsSub = False
                        ' RetB = eRetB.Canceled means the user canceled, so leave quietly. Any other failure
                        ' throws so the Catch block builds the reason text.
                        If RetB = eRetB.Canceled Then GoTo Exit_Function
                        Throw New System.Exception()
                    End If
                    DoUploadPriceLevelsSub = True
                    jRes = client.UpdatePriceLevelsFromQB2RALRIREN(MyCompanyId, MyPW, MySPID, MySPPW, PriceLevelList, PriceLevelPerItemList, SyncIDUploadAR(2))
                    ' Only price levels are counted, not per-item rows, and the count is added
                    ' before the reply is checked, so a rejected batch is still included.
                    lRecCount += PriceLevelList.Count
                    ' The comparison ignores case; any other reply text stops the loop and is
                    ' quoted in pOutReason.
                    DoUploadPriceLevelsSub = (jRes.ToLower = "success")
                    If Not DoUploadPriceLevelsSub Then Exit Do
                Loop
                If Not DoUploadPriceLevelsSub Then
                    pOutReason = "ERROR: Price Levels Upload failed " & jRes
                End If
                formMain.lblMsg.Text = "Doing Upload Price Levels Sync - " & lRecCount.ToString.Trim & " uploaded so far"
                formMain.lblMsg.Refresh()
                If booFullUploadSyncOfSpecificEntity Then
                    formMain.cmdDoSyncFULLPriceLevels.Text = "Price Levels (" & lRecCount.ToString.Trim & ")"
                    formMain.lblMsg.Refresh()
                End If
            End If

            ' DoEvents lets the form handle a Stop click so bStop can be set, but the flag is read
            ' only after every batch has been sent.
            System.Windows.Forms.Application.DoEvents()
            If bStop Then
                DoUploadPriceLevelsSub = False
                RetB = eRetB.Canceled
                pOutReason = "Get Price Levels: User canceled sync"
                If SyncIDUploadAR(2) > 0 Then client.UpdateSyncStatus(MyCompanyId, MyPW, MySPID, MySPPW, SyncIDUploadAR(2), "UpdatePriceLevelsFromQB2RALRIREN", gblSyncType, "User canceled sync", "")
                SyncIDUploadAR(2) = 0
                GoTo Exit_Function
            End If

            jHtmlF = jHtmlF & "Price Levels: " & lRecCount.ToString.Trim

            ' When the upload failed, this replaces the "ERROR:" text set above with "Uploaded
            ' failed" followed by the service reply.
            If Not DoUploadPriceLevelsSub Then pOutReason = "Uploaded failed " & jRes
        Catch ex As Exception
            DoUploadPriceLevelsSub = False
            ' The VB Err number and description come first, followed by any reason already set,
            ' such as the one from a failed populate call.
            pOutReason = "Get Price Levels Err=" & Err.Number & " " & Err.Description & " " & pOutReason
            ' The inner Try stops the message building from throwing a second exception out of the
            ' Catch block.
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex1 As Exception
                'DO NOTHING
            End Try
        Finally
            ' This also runs when GoTo Exit_Function leaves the Try. jHtmlF is still empty unless
            ' the count line was reached, and jRes is reused for the count text.
            pOutReason = pOutReason + jHtmlF
            jRes = " Count=" & lRecCount.ToString
            fnDebug("Get Price Levels Exit " & DoUploadPriceLevelsSub & " " & pOutReason & jRes, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Upload Price Levels  " & jRes, False, "", "", "", "", "", "", "Added")
            WhereAt = ""
        End Try
Exit_Function:
    End Function

End Module
End Namespace
