' Converts QuickBooks SDK (QBFC16) query results into RALRIREN record lists for inventory sites,
' item sites with per-site quantities, and price levels with their per-item custom prices. Each
' function walks its result list, tags each record with MyCompanyId, double-decodes text fields,
' appends to the caller's ByRef list, and leaves the last record's ListID and EditSequence in the
' out parameters. After each record, all three pump Application.DoEvents and check the shared
' bStop flag, setting the shared RetB to eRetB.Canceled when the user cancels. Price levels are
' read in batches, and the caller advances through them by calling again with the updated ByRef
' index.
Imports ZaltaNex.Utility
Imports System.Web

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


#Region "Populate Data from QuickBooks"

#Region "Inventory Sites and Item Sites Sites Populate Routines"

    ''' <summary>
    ''' Returns True when the list is Nothing or empty, or when every site is mapped. Returns False
    ''' on cancel or on any exception, with details in pOutReason. Sites appended before a failure
    ''' or cancel stay in pInventorySiteFromQBLO, so callers must not assume the list is empty when
    ''' the result is False.
    ''' </summary>
    Private Function PopulateRALRIRENInventorySiteData(ByVal pInventorySiteRetList As Interop.QBFC16.IInventorySiteRetList,
                                                   ByRef pInventorySiteFromQBLO As List(Of RALRIREN.InventorySiteFromQB),
                                                   Optional ByRef pOutReason As String = "",
                                                   Optional ByRef pOutListID As String = "",
                                                   Optional ByRef pOutEditSequence As String = "")

        Dim Messg As String = ""
        Dim Success As Boolean = True

        Try

            ' An absent or empty result counts as success, not failure. The list and the
            ' ListID/EditSequence outputs are left as they were, and only pOutReason changes.
            If pInventorySiteRetList Is Nothing OrElse pInventorySiteRetList.Count < 1 Then
                pOutReason = "no InventorySites"
                Return Success
            End If

            For i As Integer = 0 To pInventorySiteRetList.Count - 1

                ' GetAt is zero-based, so indexes run from 0 to Count - 1.
                Dim myInventorySiteRet As Interop.QBFC16.IInventorySiteRet = pInventorySiteRetList.GetAt(i)
                Dim myInventorySiteFromQB As New RALRIREN.InventorySiteFromQB
                ' The company ID comes from module state rather than from QuickBooks, so each
                ' record is stamped with whichever company this sync is running for.
                myInventorySiteFromQB.CompanyID = MyCompanyId
                myInventorySiteFromQB.InventorySiteName = QBGetStringVal(myInventorySiteRet.Name, 0)
                myInventorySiteFromQB.InventorySiteID = QBGetStringVal(myInventorySiteRet.ListID, 0)
                ' Timestamps and flags are turned into strings and parsed back with Convert.
                ' TimeCreated, TimeModified, IsActive and IsDefaultSite are read without a Nothing
                ' check, so a missing one throws and ends the whole populate through the outer
                ' Catch.
                myInventorySiteFromQB.CreatedDT = Convert.ToDateTime(myInventorySiteRet.TimeCreated.GetValue.ToString)
                myInventorySiteFromQB.ModifiedDT = Convert.ToDateTime(myInventorySiteRet.TimeModified.GetValue.ToString)
                myInventorySiteFromQB.IsActive = Convert.ToBoolean(myInventorySiteRet.IsActive.GetValue.ToString)
                myInventorySiteFromQB.IsActive = Convert.ToBoolean(myInventorySiteRet.IsActive.GetValue.ToString)
                myInventorySiteFromQB.IsDefault = Convert.ToBoolean(myInventorySiteRet.IsDefaultSite.GetValue.ToString)
                ' Optional text fields that are absent from the response become "" rather than
                ' Nothing. Every field therefore holds a string after mapping.
                If Not myInventorySiteRet.SiteDesc Is Nothing Then
                    ' The text can arrive entity-encoded twice. For example, "A &amp;amp; B"
                    ' decodes to "A &amp; B" and then "A & B".
                    myInventorySiteFromQB.SiteDescription = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteDesc.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.SiteDescription = ""
                End If
                If Not myInventorySiteRet.Contact Is Nothing Then
                    myInventorySiteFromQB.Contact = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.Contact.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Contact = ""
                End If
                If Not myInventorySiteRet.Phone Is Nothing Then
                    myInventorySiteFromQB.Phone = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.Phone.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Phone = ""
                End If
                If Not myInventorySiteRet.Email Is Nothing Then
                    myInventorySiteFromQB.Email = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.Email.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Email = ""
                End If
                ' SiteAddress and each of its parts can be Nothing independently. AndAlso
                ' short-circuits, so a part is never read when the address object itself is
                ' missing.
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.Addr1 Is Nothing Then
                    myInventorySiteFromQB.Address1 = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.Addr1.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Address1 = ""
                End If
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.Addr2 Is Nothing Then
                    myInventorySiteFromQB.Address2 = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.Addr2.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Address2 = ""
                End If
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.City Is Nothing Then
                    myInventorySiteFromQB.City = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.City.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.City = ""
                End If
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.State Is Nothing Then
                    myInventorySiteFromQB.State = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.State.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.State = ""
                End If
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.PostalCode Is Nothing Then
                    myInventorySiteFromQB.PostalCode = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.PostalCode.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.PostalCode = ""
                End If
                If Not myInventorySiteRet.SiteAddress Is Nothing AndAlso Not myInventorySiteRet.SiteAddress.Country Is Nothing Then
                    myInventorySiteFromQB.Country = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(myInventorySiteRet.SiteAddress.Country.GetValue.Replace("&quot;", """")))
                Else
                    myInventorySiteFromQB.Country = ""
                End If

                ' The record is added before EditSequence and ListID are read. An exception on
                ' those reads still leaves this site in the list while the call returns False.
                pInventorySiteFromQBLO.Add(myInventorySiteFromQB)

                ' These outputs are overwritten on each pass, so after the loop they hold the last
                ' site's values, not the first's.
                pOutEditSequence = myInventorySiteRet.EditSequence.GetValue
                pOutListID = myInventorySiteRet.ListID.GetValue

                ' The marker tells the post-loop check that this pass completed. Any exception
                ' skips straight to Catch, so the marker is only set by a full pass.
                pOutReason = "success"
                ' Enable the User to press the Preview Screen's Cancel button to stop
                Application.DoEvents()
                ' A cancel returns False with RetB = eRetB.Canceled. Sites already added remain in the list.
                If bStop Then _
                    Success = False : RetB = eRetB.Canceled : pOutReason = "Populate InventorySites: User canceled sync" : Return Success
            Next i

            ' Only a finished loop reaches here, with the marker set to "success". The outcome is
            ' True, and pOutReason is cleared to "" for the caller.
            Success = (pOutReason.ToLower = "success")
            pOutReason = ""
            If Not Success Then pOutReason = "Populating RALRIREN InventorySite info from QB data failed " & Messg

        Catch ex As Exception
            ' The prefix keeps the Success flag and the previous pOutReason. A failure on the
            ' second site reads "Populate RALRIREN InventorySite Info Err=True success.   Message:
            ' ..." because the first pass left "success" behind.
            pOutReason = "Populate RALRIREN InventorySite Info Err=" & Success & " " & pOutReason
            ' This is not truely fatal, just Inventory Sites in Sync won't work, so don't stop other sync operations
            Try
                ' Building the text sits in its own Try so that a secondary error cannot escape
                ' this Catch. If one occurs, pOutReason keeps whatever was built up to that point.
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                ' Both inner levels are checked before the innermost Message is read, and "n/a"
                ' stands in when either is missing.
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch exx As Exception
            End Try
            ' The Finally block still runs after this Return, so the exit is logged on failure
            ' too.
            Return False
        Finally
            ' Finally runs on every exit path, including the early Return for empty input and the
            ' cancel Return. Each call therefore produces one debug line and one log entry.
            fnDebug("Populate InventorySites Exit " & Success & " " & pOutReason & Messg, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog(INFO & vbTab & vbTab & vbTab & "Populate InventorySites " & Messg, False, "", "", "", "", "", "", "Added")
        End Try

        Return Success

    End Function

    ''' <summary>
    ''' Maps item-site records, one per item per inventory site, with reorder level and quantities
    ''' on hand, on order, in transfer, to be built and on sales orders. Unlike the site function, a
    ''' bad record is skipped rather than ending the call. The result is an Object holding a
    ''' Boolean.
    ''' </summary>
    Private Function PopulateRALRIRENItemSiteData(ByVal pItemSiteRetList As Interop.QBFC16.IItemSitesRetList,
                                              ByRef pItemSiteFromQBLO As List(Of RALRIREN.ItemSiteFromQB),
                                              Optional ByRef pOutReason As String = "",
                                              Optional ByRef pOutListID As String = "",
                                              Optional ByRef pOutEditSequence As String = "") As Object

        Dim Messg As String = ""
        Dim Success As Boolean = True

        Try

            ' No item sites counts as success; the list and the ID outputs are untouched.
            If pItemSiteRetList Is Nothing OrElse pItemSiteRetList.Count < 1 Then
                pOutReason = "no ItemSites"
                Return Success
            End If

            ' mySaveReason records which IDs have been resolved for the current record. It is
            ' written to the debug log when that record fails, so the failing item and site can be
            ' found.
            Dim mySaveReason As String = "Not assigned yet. "
            ' Each item site has its own Try, so one bad record is logged and skipped rather than
            ' ending the sync. A skipped record also skips the "success" marker and the cancel
            ' check for that pass. If any record is skipped, the call returns False, even when
            ' the others worked.
            For i As Integer = 0 To pItemSiteRetList.Count - 1
                Try
                    Dim myItemSiteRet As Interop.QBFC16.IItemSitesRet = pItemSiteRetList.GetAt(i)
                    Dim myItemSiteFromQB As New RALRIREN.ItemSiteFromQB
                    myItemSiteFromQB.CompanyID = MyCompanyId

                    ' pOutReason is used as a breadcrumb naming the field about to be read. When a
                    ' read throws, the Catch appends the exception text to it, so the log shows
                    ' which field failed.
                    mySaveReason = "No ItemListID or InventorySiteID assigned yet."
                    pOutReason = " myItemSiteRet.InventorySiteRef.ListID "
                    If Not myItemSiteRet.InventorySiteRef Is Nothing AndAlso Not myItemSiteRet.InventorySiteRef.ListID Is Nothing Then
                        myItemSiteFromQB.InventorySiteID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myItemSiteRet.InventorySiteRef.ListID, 0).Replace("&quot;", """")))
                    Else
                        ' A missing site reference is stored as this placeholder text, not as "".
                        ' Code that compares InventorySiteID must expect it.
                        myItemSiteFromQB.InventorySiteID = "No Site Assigned"
                    End If

                    mySaveReason = "No ItemListID assigned yet. InventorySiteID=" & myItemSiteFromQB.InventorySiteID
                    pOutReason = " myItemSiteRet.InventorySiteLocationRef.ListID "
                    If Not myItemSiteRet.InventorySiteLocationRef Is Nothing AndAlso Not myItemSiteRet.InventorySiteLocationRef.ListID Is Nothing Then
                        myItemSiteFromQB.InventorySiteLocationID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myItemSiteRet.InventorySiteLocationRef.ListID, 0).Replace("&quot;", """")))
                    Else
                        ' Missing locations likewise get their own placeholder text.
                        myItemSiteFromQB.InventorySiteLocationID = "No Site Location Assigned"
                    End If

                    ' The literal text "NULL" is the default item ID. It remains when the record
                    ' carries neither an inventory nor an assembly item reference.
                    myItemSiteFromQB.ItemListID = "NULL"
                    mySaveReason = "ItemListID=NULL. InventorySiteID=" & myItemSiteFromQB.InventorySiteID
                    pOutReason = " myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryRef.ListID "
                    ' The inventory item reference is checked first and the assembly reference
                    ' second. If both were present, the assembly ListID would win because it is
                    ' assigned last.
                    If Not myItemSiteRet.ORItemAssemblyORInventory Is Nothing AndAlso
                       Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryRef Is Nothing AndAlso
                       Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryRef.ListID Is Nothing Then
                        If Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryRef Is Nothing Then
                            myItemSiteFromQB.ItemListID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryRef.ListID, 0).Replace("&quot;", """")))
                        Else
                            myItemSiteFromQB.ItemListID = "NULL"
                        End If
                    End If

                    pOutReason = " myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryAssemblyRef.ListID "
                    If Not myItemSiteRet.ORItemAssemblyORInventory Is Nothing AndAlso
                     Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryAssemblyRef Is Nothing AndAlso
                     Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryAssemblyRef.ListID Is Nothing Then
                        If Not myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryAssemblyRef Is Nothing Then
                            myItemSiteFromQB.ItemListID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myItemSiteRet.ORItemAssemblyORInventory.ItemInventoryAssemblyRef.ListID, 0).Replace("&quot;", """")))
                        Else
                            myItemSiteFromQB.ItemListID = "NULL"
                        End If
                    End If


                    ' From here on, mySaveReason carries both resolved IDs, so later failures are
                    ' logged with the item and site they belong to.
                    mySaveReason = "ItemListID=" & myItemSiteFromQB.ItemListID & ". InventorySiteID=" & myItemSiteFromQB.InventorySiteID
                    pOutReason = " myItemSiteRet.TimeCreated "
                    ' TimeCreated and TimeModified have no Nothing check. A missing one throws,
                    ' and the Catch below skips this record.
                    myItemSiteFromQB.CreatedDT = Convert.ToDateTime(myItemSiteRet.TimeCreated.GetValue.ToString)
                    pOutReason = " myItemSiteRet.TimeModified "
                    myItemSiteFromQB.ModifiedDT = Convert.ToDateTime(myItemSiteRet.TimeModified.GetValue.ToString)
                    pOutReason = " myItemSiteRet.ReorderLevel "
                    ' Each absent quantity is stored as 0, so a missing value and a true zero
                    ' cannot be told apart after mapping.
                    If Not myItemSiteRet.ReorderLevel Is Nothing Then myItemSiteFromQB.ReorderLevel = QBGetDecimalVal(myItemSiteRet.ReorderLevel) Else myItemSiteFromQB.ReorderLevel = 0
                    pOutReason = " myItemSiteRet.QuantityOnHand "
                    If Not myItemSiteRet.QuantityOnHand Is Nothing Then myItemSiteFromQB.QuantityOnHand = QBGetDecimalVal(myItemSiteRet.QuantityOnHand) Else myItemSiteFromQB.QuantityOnHand = 0
                    pOutReason = " myItemSiteRet.QuantityOnPurchaseOrders "
                    If Not myItemSiteRet.QuantityOnPurchaseOrders Is Nothing Then myItemSiteFromQB.QuantityOnPO = QBGetDecimalVal(myItemSiteRet.QuantityOnPurchaseOrders) Else myItemSiteFromQB.QuantityOnPO = 0
                    pOutReason = " myItemSiteRet.QuantityOnPendingTransfers "
                    If Not myItemSiteRet.QuantityOnPendingTransfers Is Nothing Then myItemSiteFromQB.QuantityOnPendingTransfers = QBGetDecimalVal(myItemSiteRet.QuantityOnPendingTransfers) Else myItemSiteFromQB.QuantityOnPendingTransfers = 0
                    pOutReason = " myItemSiteRet.QuantityToBeBuiltByPendingBuildTxns "
                    If Not myItemSiteRet.QuantityToBeBuiltByPendingBuildTxns Is Nothing Then myItemSiteFromQB.QuantityToBeBuiltOnPendingBuildTxns = QBGetDecimalVal(myItemSiteRet.QuantityToBeBuiltByPendingBuildTxns) Else myItemSiteFromQB.QuantityToBeBuiltOnPendingBuildTxns = 0
                    pOutReason = " myItemSiteRet.QuantityOnSalesOrders "
                    If Not myItemSiteRet.QuantityOnSalesOrders Is Nothing Then myItemSiteFromQB.QuantityOnSO = QBGetDecimalVal(myItemSiteRet.QuantityOnSalesOrders) Else myItemSiteFromQB.QuantityOnSO = 0

                    ' The record joins the list before EditSequence and ListID are read. If either
                    ' read fails, the record stays in the list but the call still returns False.
                    pItemSiteFromQBLO.Add(myItemSiteFromQB)

                    pOutReason = " myItemSiteRet.EditSequence "
                    pOutEditSequence = myItemSiteRet.EditSequence.GetValue
                    pOutReason = " myItemSiteRet.ListID "
                    pOutListID = myItemSiteRet.ListID.GetValue

                Catch ex As Exception
                    ' The breadcrumb set before the failing read leads the text. For example, "
                    ' myItemSiteRet.TimeCreated .   Message: ..." names the field that threw.
                    pOutReason = pOutReason & ".   Message: " & ex.Message
                    pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                    ' The per-record error is only recorded in the debug log. If a later record
                    ' succeeds, pOutReason is overwritten with "success" and this detail is lost
                    ' from the returned reason.
                    fnDebug("Populate ItemSites Error during 'For i = 0 To pItemSiteRetList.Count - 1' Loop: " & mySaveReason & pOutReason, 5, False, True, False, False, False, False, 3000000)
                    Success = False
                    ' Example: with three records where the second throws, Success becomes False,
                    ' the third pass sets "success", and the call still returns False with the
                    ' generic failure text.
                    Continue For
                End Try

                ' The marker is reached only by records that did not throw.
                pOutReason = "success"
                ' Enable the User to press the Preview Screen's Cancel button to stop
                Application.DoEvents()
                ' A cancel returns False with RetB = eRetB.Canceled. Item sites already added remain in the
                ' list.
                If bStop Then _
                    Success = False : RetB = eRetB.Canceled : pOutReason = "Populate ItemSites: User canceled sync" : Return Success
            Next i

            ' Both conditions must hold. A skipped record earlier in the loop keeps the result
            ' False even when the last pass ended with "success".
            Success = Success AndAlso (pOutReason.ToLower = "success")
            pOutReason = ""
            ' The returned reason is the generic text. Per-record details appear only in the debug
            ' log written by the inner Catch.
            If Not Success Then pOutReason = "Populating RALRIREN ItemSite info from QB data failed " & Messg

        Catch ex As Exception
            ' This handles errors outside the per-record Try, such as reading Count, or errors
            ' raised while the inner Catch is logging.
            pOutReason = "Populate RALRIREN ItemSite Info Err=" & Success & " " & pOutReason
            ' This is not truely fatal, just Inventory Sites in Sync won't work, so don't stop other sync operations
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch exx As Exception
            End Try
            Return False
        Finally
            fnDebug("Populate ItemSites Exit " & Success & " " & pOutReason & Messg, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog(INFO & vbTab & vbTab & vbTab & "Populate ItemSites " & Messg, False, "", "", "", "", "", "", "Added")
        End Try

        Return Success
    End Function

#End Region

    ''' <summary>
    ''' Maps one batch of price levels: records pBeginIndex to pBeginIndex + pBatchSize - 1. Each
    ''' level yields one PriceLevelFromQB, and each per-item price level also yields one
    ''' PriceLevelPerItemFromQB per item price. pBatchSize is trimmed on the final batch and
    ''' pBeginIndex is advanced, so repeated calls walk the whole list.
    ''' </summary>
    Public Function PopulateRALRIRENPriceLevelData(ByRef pPriceLevelRetList As Interop.QBFC16.IPriceLevelRetList,
                                               ByRef pPriceLevelFromQBLO As List(Of RALRIREN.PriceLevelFromQB),
                                               ByRef pPriceLevelPerItemFromQBLO As List(Of RALRIREN.PriceLevelPerItemFromQB),
                                               ByRef pBatchSize As Int16, ByRef pBeginIndex As Int16,
                                               Optional ByRef pOutReason As String = "",
                                               Optional ByRef pOutListID As String = "",
                                               Optional ByRef pOutEditSequence As String = "")

        Dim Messg As String = ""
        Dim Success As Boolean = True

        Try
            ' An empty result counts as success and leaves both indexes unchanged.
            If pPriceLevelRetList Is Nothing OrElse pPriceLevelRetList.Count < 1 Then
                pOutReason = "no PriceLevels"
                Return Success
            End If

            Dim myPriceLevelFromQB As RALRIREN.PriceLevelFromQB
            Dim myPriceLevelPerItemFromQB As RALRIREN.PriceLevelPerItemFromQB
            Dim mySaveReason As String = ""

            ' Trims the last batch to the records that remain. Because pBatchSize is ByRef, the
            ' caller's value shrinks too. Example: Count 25, begin 20, batch 10 gives batch 5,
            ' processes indexes 20 to 24, and leaves begin at 25.
            If pBeginIndex + pBatchSize > pPriceLevelRetList.Count Then _
                                    pBatchSize = CInt(pPriceLevelRetList.Count - pBeginIndex)
            ' When pBeginIndex is already at Count, the batch becomes 0 and the loop body never
            ' runs. The final check then depends on the pOutReason the caller passed in.
            For i As Integer = pBeginIndex To pBeginIndex + pBatchSize - 1
                ' Breadcrumbs in pOutReason show how far processing got when the outer Catch
                ' reports an error.
                pOutReason = "For i = pBeginIndex To pBatchSize"
                mySaveReason = ""
                Dim myPriceLevelRet As Interop.QBFC16.IPriceLevelRet = pPriceLevelRetList.GetAt(i)
                myPriceLevelFromQB = New RALRIREN.PriceLevelFromQB
                myPriceLevelFromQB.CompanyID = MyCompanyId
                myPriceLevelFromQB.PriceLevelName = QBGetStringVal(myPriceLevelRet.Name, 0)
                myPriceLevelFromQB.PriceLevelListID = QBGetStringVal(myPriceLevelRet.ListID, 0)
                ' Here the timestamps and the active flag are read through QBGetStringVal before
                ' Convert parses them.
                myPriceLevelFromQB.CreatedDT = Convert.ToDateTime(QBGetStringVal(myPriceLevelRet.TimeCreated, 0))
                myPriceLevelFromQB.ModifiedDT = Convert.ToDateTime(QBGetStringVal(myPriceLevelRet.TimeModified, 0))
                myPriceLevelFromQB.IsActive = Convert.ToBoolean(QBGetStringVal(myPriceLevelRet.IsActive, 0))
                myPriceLevelFromQB.PriceLevelType = ""
                ' Only a PriceLevelType value of 1 maps to "PerItem"; any other value maps to
                ' "FixedPercentage". The two blocks below branch on this string.
                myPriceLevelFromQB.PriceLevelType = If(QBGetDecimalVal(myPriceLevelRet.PriceLevelType) = 1, "PerItem",
                                                   "FixedPercentage")
                ' The percentage stays 0 unless the fixed-percentage block finds a value. Per-item
                ' levels keep 0.
                myPriceLevelFromQB.PriceLevelFixedPercentage = 0
                pPriceLevelFromQBLO.Add(myPriceLevelFromQB)
                pOutReason = "About to do: AndAlso myPriceLevelFromQB.PriceLevelType.ToLower = 'fixedpercentage' _"
                pOutReason = "PriceLevelType: " & myPriceLevelFromQB.PriceLevelType
                ' Every link down to PriceLevelFixedPercentage is checked, so a level missing the
                ' OR block keeps 0 instead of throwing.
                If myPriceLevelFromQB.PriceLevelType IsNot Nothing AndAlso
               myPriceLevelFromQB.PriceLevelType.ToLower = "fixedpercentage" AndAlso
               myPriceLevelRet.ORPriceLevelRet IsNot Nothing AndAlso
               myPriceLevelRet.ORPriceLevelRet.PriceLevelFixedPercentage IsNot Nothing Then
                    myPriceLevelFromQB.PriceLevelFixedPercentage = QBGetDecimalVal(myPriceLevelRet.ORPriceLevelRet.PriceLevelFixedPercentage)
                End If

                pOutReason = "About to do: AndAlso myPriceLevelFromQB.PriceLevelType.ToLower = 'peritem' _"
                ' For per-item levels, each entry in the per-item list becomes its own row.
                ' Nothing further down the chain to that list is read when any link is missing.
                If myPriceLevelFromQB.PriceLevelType IsNot Nothing AndAlso
               myPriceLevelFromQB.PriceLevelType.ToLower = "peritem" AndAlso
               myPriceLevelRet.ORPriceLevelRet IsNot Nothing AndAlso
               myPriceLevelRet.ORPriceLevelRet.PriceLevelPerItemRetCurrency IsNot Nothing AndAlso
               myPriceLevelRet.ORPriceLevelRet.PriceLevelPerItemRetCurrency.PriceLevelPerItemRetList IsNot Nothing Then
                    Dim myPLPIRetLO = myPriceLevelRet.ORPriceLevelRet.PriceLevelPerItemRetCurrency.PriceLevelPerItemRetList
                    pOutReason = "About to do this: For plpicnt = 0 To myPLPIRetLO.Count - 1"
                    For plpicnt As Int16 = 0 To CType(myPLPIRetLO.Count - 1, Int16)
                        myPriceLevelPerItemFromQB = New RALRIREN.PriceLevelPerItemFromQB
                        Dim myPLPIRet = myPLPIRetLO.GetAt(plpicnt)
                        myPriceLevelPerItemFromQB.CompanyID = MyCompanyId
                        ' Each per-item row copies the parent level's dates, active flag, name and
                        ' ListID, so it can be stored and matched without looking up its level.
                        myPriceLevelPerItemFromQB.CreatedDT = myPriceLevelFromQB.CreatedDT
                        myPriceLevelPerItemFromQB.ModifiedDT = myPriceLevelFromQB.ModifiedDT
                        myPriceLevelPerItemFromQB.IsActive = myPriceLevelFromQB.IsActive
                        myPriceLevelPerItemFromQB.PriceLevelName = myPriceLevelFromQB.PriceLevelName
                        myPriceLevelPerItemFromQB.PriceLevelListID = myPriceLevelFromQB.PriceLevelListID
                        ' The text can arrive entity-encoded twice, so it is decoded twice. For
                        ' example, "A &amp;amp; B" becomes "A &amp; B" and then "A & B". &quot; is
                        ' replaced first.
                        myPriceLevelPerItemFromQB.ItemRefFullName = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myPLPIRet.ItemRef.FullName, 0).ToString.Replace("&quot;", """")))
                        ' ItemRef is read without a Nothing check. A missing reference throws and
                        ' ends the whole batch through the outer Catch.
                        myPriceLevelPerItemFromQB.ItemRefListID = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(QBGetStringVal(myPLPIRet.ItemRef.ListID, 0).ToString.Replace("&quot;", """")))
                        ' An absent custom price is stored as 0.
                        If myPLPIRet.ORORCustomPrice IsNot Nothing AndAlso
                       myPLPIRet.ORORCustomPrice.CustomPrice IsNot Nothing Then
                            myPriceLevelPerItemFromQB.CustomPrice = QBGetDecimalVal(myPLPIRet.ORORCustomPrice.CustomPrice)
                        Else
                            myPriceLevelPerItemFromQB.CustomPrice = 0
                        End If
                        ' Rows are appended in the same order as the levels they come from, so all
                        ' items of one level sit together.
                        pPriceLevelPerItemFromQBLO.Add(myPriceLevelPerItemFromQB)
                    Next
                End If

                pOutReason = "About to do this: pOutEditSequence = myPriceLevelRet.EditSequence.GetValue"
                ' These outputs hold the last level of this batch when the loop finishes.
                pOutEditSequence = QBGetStringVal(myPriceLevelRet.EditSequence, 0)
                pOutListID = QBGetStringVal(myPriceLevelRet.ListID, 0)

                pOutReason = "success"
                ' Enable the User to press the Preview Screen's Cancel button to stop
                Application.DoEvents()
                ' A cancel returns before pBeginIndex is advanced. The index still points at the
                ' start of this batch, although the levels already processed are in both lists.
                If bStop Then _
                    Success = False : RetB = eRetB.Canceled : pOutReason = "Populate PriceLevels: User canceled sync" : Return Success
            Next i

            ' Moves the caller's index past this batch, ready for the next call. Example: begin 0
            ' and batch 10 gives begin 10.
            pBeginIndex += pBatchSize

            ' After a full batch the marker reads "success", so the call returns True and clears
            ' pOutReason.
            Success = (pOutReason.ToLower = "success")
            pOutReason = ""
            If Not Success Then pOutReason = "Populating RALRIREN PriceLevel info from QB data failed " & Messg

        Catch ex As Exception
            ' The prefix keeps the last breadcrumb, such as "PriceLevelType: PerItem", which shows
            ' the stage reached before the exception text.
            pOutReason = "Populate RALRIREN PriceLevel Info Err=" & Success & " " & pOutReason
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch exx As Exception
            End Try
            ' The indexes are not advanced on this path, and rows added earlier in the batch
            ' remain in the lists.
            Return False
        Finally
            ' Finally logs every exit, including the empty-list and cancel Returns.
            fnDebug("Populate PriceLevels Exit " & Success & " " & pOutReason & Messg, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog(INFO & vbTab & vbTab & vbTab & "Populate PriceLevels " & Messg, False, "", "", "", "", "", "", "Added")
        End Try

        Return Success
    End Function

#End Region

End Module
End Namespace
