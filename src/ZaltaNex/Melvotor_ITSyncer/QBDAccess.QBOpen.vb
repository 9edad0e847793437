Option Strict Off
Option Explicit On

Imports Interop.QBFC16


Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "Control QuickBooks"

    ''' <summary>
    ''' Opens QuickBooks: creates the session manager, opens the connection, begins the session on
    ''' the company file (pCompanyFile, or QBDCompanyFile when blank), picks the qbXML version and
    ''' reads the company, the preferences and the custom field definitions. Does nothing and
    ''' returns True when QuickBooks is already open. On a failure QBOpened stays False, pConnected
    ''' is False and pForceStop holds the reason; pErrorMsg also reports it through
    ''' DoErrorsNoReturn. pQBVersion returns the qbXML version in use. pReadCompany False skips the
    ''' company, preferences and custom field queries; pMultiUser opens the file multi-user.
    ''' </summary>
    Public Function QBOpen(Optional ByRef pCompanyFile As String = "", Optional ByRef pQBVersion As String = "", Optional ByRef pConnected As Boolean = True, Optional ByRef pErrorMsg As Boolean = False, Optional ByRef pForce As Boolean = False, Optional ByVal pReadCompany As Boolean = True, Optional ByVal pMultiUser As Boolean = False, Optional ByRef pForceStop As String = "") As Boolean
        Dim sCompFile As String
        Dim strDebugMessage As String
        Dim myRequestMsgSet As IMsgSetRequest = Nothing
        Dim myResponseMsgSet As IMsgSetResponse = Nothing
        Dim sVersions() As String
        Dim dVer As Double
        Dim dBest As Double = 0
        Dim dMax As Double = 0
        Dim aParts() As String

        ' pForceStop is cleared first, so a caller that reuses its variable only sees a reason
        ' from this call. The early return for an already-open session leaves it empty.
        pForceStop = ""
        ' When QuickBooks is already open, everything set by the earlier successful call is reused
        ' as it is. pCompanyFile, pMultiUser and pReadCompany are then ignored, so a different
        ' company file can only be opened after QBOpened has been set back to False.
        If QBOpened Then
            pConnected = True
            ' The version is rebuilt from the qbMaj and qbMin chosen by the earlier call; for
            ' example 16 and 0 give "16.0".
            pQBVersion = qbMaj & "." & qbMin
            Return True
        End If
        WhereAt = "QBOpen"
        ' sCompFile is used for the session and in every debug and error message below, so
        ' messages always name the file that was actually tried.
        sCompFile = If(pCompanyFile = "", MelvotorITSync.QBDCompanyFile, pCompanyFile)
        strDebugMessage = "QB Open Entered " & sCompFile
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)

        Try
            ' The session manager, the connection and the session each have their own guard. A
            ' retry after a partial failure therefore resumes at the first step that did not
            ' complete, instead of redoing steps that already succeeded.
            If QBSessionManager Is Nothing Then
                QBSessionManager = CreateObject("QBFC16.QBSessionManager")
            End If
            If Not ConnectionOpened Then
                QBSessionManager.OpenConnection2("", cAppName, ENConnectionType.ctLocalQBD)
                ' The flag is set only after OpenConnection2 returns; if that call throws, the
                ' flag stays False and the next QBOpen tries the connection again.
                ConnectionOpened = True
            End If
            If Not SessionStarted Then
                ' Without pMultiUser the open mode is left to QuickBooks (omDontCare); with it the
                ' file is asked for in multi-user mode.
                BeginTheSession(sCompFile, If(pMultiUser, ENOpenMode.omMultiUser, ENOpenMode.omDontCare))
                ' SessionStarted is checked again after BeginTheSession. If it is still False, the
                ' throw sends control to the Catch, so QBOpened stays False and pForceStop names
                ' the file.
                If Not SessionStarted Then
                    Throw New Exception("Could not begin a QuickBooks session on " & sCompFile)
                End If
            End If

            ' The newest qbXML version the company file supports, but not above the version this
            ' program is written for (ThisQBVerMajor.ThisQBVerMinor).
            sVersions = QBSessionManager.QBXMLVersionsForSession
            ' The full list of offered versions is kept as text for the messages below, for
            ' example "13.0,14.0,15.0,16.0".
            SupportedQBXMLVersion = String.Join(",", sVersions)
            For Each sVer As String In sVersions
                ' Each offered version is split at the dot. The major part must be numeric, or the
                ' entry is skipped.
                aParts = Split(sVer, ".")
                If Not IsNumeric(aParts(0)) Then Continue For
                ' The number is the major part plus "0." and the minor part; "13.0" becomes 13.0
                ' and "2.1" becomes 2.1. An entry with no dot counts as its major part alone.
                dVer = Val(aParts(0)) + If(UBound(aParts) > 0, Val("0." & aParts(1)), 0)
                ' dMax tracks the newest version offered with no limit applied. qbXMLMaxVerMajor
                ' and qbXMLMaxVerMinor record it separately from qbMaj and qbMin, which are the
                ' values used to build requests.
                If dVer > dMax Then
                    dMax = dVer
                    qbXMLMaxVerMajor = CShort(Val(aParts(0)))
                    qbXMLMaxVerMinor = CShort(If(UBound(aParts) > 0, Val(aParts(1)), 0))
                End If
                ' The limit is ThisQBVerMajor plus ThisQBVerMinor divided by 10. With 13 and 0 the
                ' limit is 13.0, so an offer of 12.0, 13.0 and 14.0 picks 13.0 for dBest, while
                ' dMax becomes 14.0.
                If dVer > dBest AndAlso dVer <= ThisQBVerMajor + ThisQBVerMinor / 10 Then
                    dBest = dVer
                    qbMaj = CShort(Val(aParts(0)))
                    qbMin = CShort(If(UBound(aParts) > 0, Val(aParts(1)), 0))
                End If
            Next
            ' dBest is still 0 when no entry was numeric or every entry was above the limit. The
            ' throw keeps QBOpened False and puts the offered list into the message.
            If dBest = 0 Then
                Throw New Exception("QuickBooks supports no qbXML version up to " & ThisQBVerMajor & "." & ThisQBVerMinor & ": " & SupportedQBXMLVersion)
            End If
            ' qbVerMajor and qbVerMinor are set to the same chosen version as qbMaj and qbMin.
            qbVerMajor = qbMaj
            qbVerMinor = qbMin
            pQBVersion = qbMaj & "." & qbMin
            ' Each successful open resets QBOE mode off and sets the country from DefaultCountry.
            ' UseQBCountry is the country the sales order routines pass when they build their
            ' request sets.
            DoingQBOE = False
            QBCountry = DefaultCountry
            UseQBCountry = QBCountry
            strDebugMessage = "QB Open session on " & sCompFile & " qbXML " & pQBVersion & " supported " & SupportedQBXMLVersion
            fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)

            ' RequestMsgSetP is created only when it is Nothing. It keeps the country and version
            ' of the open that first created it, even if a later open picks a different version.
            If RequestMsgSetP Is Nothing Then
                RequestMsgSetP = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
            End If

            If pReadCompany Then
                ' The company queries use their own request set, so RequestMsgSetP is left
                ' untouched.
                myRequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
                myRequestMsgSet.ClearRequests()
                ' With roeContinue, an error on a request is reported in its response instead of
                ' stopping the rest of the set.
                myRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' CompanyQuery keeps the appended query object at module level after this call.
                CompanyQuery = myRequestMsgSet.AppendCompanyQueryRq()
                myResponseMsgSet = QBSessionManager.DoRequests(myRequestMsgSet)
                ParseCompanyQueryRs(myResponseMsgSet, QBCountry)

                ' GetQBPreferences runs here, before any items are read. The Taxable check in
                ' PopulateRALRIRENItemData compares against DefaultTaxableSalesTaxCode.
                GetQBPreferences()

                ' The same set is reused. ClearRequests drops the company query so that only the
                ' custom field definition query is sent next.
                myRequestMsgSet.ClearRequests()
                myRequestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                ' Owner ID "0" asks for the public custom fields.
                myRequestMsgSet.AppendDataExtDefQueryRq().OwnerIDList.Add("0")
                myResponseMsgSet = QBSessionManager.DoRequests(myRequestMsgSet)
                ' GetDataExtentions receives the custom field definition response.
                GetDataExtentions(myResponseMsgSet)
            End If

            ' QBOpened becomes True only after every step above succeeds. After an exception it
            ' stays False, but ConnectionOpened and SessionStarted keep whatever was already set,
            ' so the next call skips those steps.
            QBOpened = True
        Catch ex As Exception
            ' pForceStop is returned to the caller whether or not pErrorMsg is set; it holds the
            ' file name and the exception text.
            pForceStop = "QB Open failed on " & sCompFile & ": " & ex.Message
            fnDebug(pForceStop, 2, False, True, False, False, False, False, 3000000)
            If pErrorMsg Then
                ' The message is shown through DoErrorsNoReturn only when the caller asked for it
                ' with pErrorMsg.
                DoErrorsNoReturn(pForceStop, "ERROR" & vbTab & vbTab & vbTab & pForceStop, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
            End If
            QBOpened = False
        End Try

        ' pConnected always ends up equal to QBOpened, so the caller's default of True is
        ' overwritten on failure.
        pConnected = QBOpened
        strDebugMessage = "QB Open Exit " & QBOpened & " " & QBCompanyName
        fnDebug(strDebugMessage, 2, False, True, False, False, False, False, 3000000)
        Return QBOpened
    End Function

#End Region

#Region "Items Populate Routine"

    ''' <summary>
    ''' Adds one ItemFromQB per item of every kind, one ItemCustomFieldFromQB per custom field and
    ''' one ItemLineFromQB per component line of a group or assembly. An empty or missing list
    ''' returns True with "no Items". A cancel returns False with RetB = eRetB.Canceled.
    ''' </summary>
    Private Function PopulateRALRIRENItemData(ByVal pItemRetList As Interop.QBFC16.IORItemRetList,
                                              ByRef pItemFromQBLO As List(Of RALRIREN.ItemFromQB),
                                              ByRef pItemCustomFieldFromQBLO As List(Of RALRIREN.ItemCustomFieldFromQB),
                                              ByRef pItemLineFromQBLO As List(Of RALRIREN.ItemLineFromQB),
                                              Optional ByRef pOutReason As String = "",
                                              Optional ByRef pOutListID As String = "",
                                              Optional ByRef pOutEditSequence As String = "") As Boolean

        Dim Messg As String = ""
        ' Success starts True so that an empty or missing list returns True.
        Dim Success As Boolean = True

        Try

            ' For a Nothing or empty list the function returns here, but the Finally below still
            ' logs the exit.
            If pItemRetList Is Nothing OrElse pItemRetList.Count < 1 Then
                pOutReason = "no Items"
                Return Success
            End If

            ' GetAt is zero-based, so the loop runs from 0 to Count - 1.
            For i As Integer = 0 To pItemRetList.Count - 1

                Dim myORItemRet As Interop.QBFC16.IORItemRet = pItemRetList.GetAt(i)
                Dim myItemRet As Interop.QBFC16.IItemRetFields = Nothing
                ' For any item kind not listed in the Select Case, myType stays "" and myItemRet
                ' stays Nothing. Such an item is only logged and skipped in the Else branch below.
                Dim myType As String = ""
                ' The type is the item kind without "Item" and "Ret", as in the deleted records.
                Select Case myORItemRet.ortype
                    Case ENORItemRet.orirItemServiceRet : myItemRet = myORItemRet.ItemServiceRet : myType = "Service"
                    Case ENORItemRet.orirItemNonInventoryRet : myItemRet = myORItemRet.ItemNonInventoryRet : myType = "NonInventory"
                    Case ENORItemRet.orirItemOtherChargeRet : myItemRet = myORItemRet.ItemOtherChargeRet : myType = "OtherCharge"
                    Case ENORItemRet.orirItemInventoryRet : myItemRet = myORItemRet.ItemInventoryRet : myType = "Inventory"
                    Case ENORItemRet.orirItemInventoryAssemblyRet : myItemRet = myORItemRet.ItemInventoryAssemblyRet : myType = "InventoryAssembly"
                    Case ENORItemRet.orirItemFixedAssetRet : myItemRet = myORItemRet.ItemFixedAssetRet : myType = "FixedAsset"
                    Case ENORItemRet.orirItemSubtotalRet : myItemRet = myORItemRet.ItemSubtotalRet : myType = "Subtotal"
                    Case ENORItemRet.orirItemDiscountRet : myItemRet = myORItemRet.ItemDiscountRet : myType = "Discount"
                    Case ENORItemRet.orirItemPaymentRet : myItemRet = myORItemRet.ItemPaymentRet : myType = "Payment"
                    Case ENORItemRet.orirItemSalesTaxRet : myItemRet = myORItemRet.ItemSalesTaxRet : myType = "SalesTax"
                    Case ENORItemRet.orirItemSalesTaxGroupRet : myItemRet = myORItemRet.ItemSalesTaxGroupRet : myType = "SalesTaxGroup"
                    Case ENORItemRet.orirItemGroupRet : myItemRet = myORItemRet.ItemGroupRet : myType = "Group"
                End Select

                If myItemRet IsNot Nothing Then
                    Dim myItemFromQB As New RALRIREN.ItemFromQB
                    With myItemFromQB
                        .CompanyID = MyCompanyId
                        .ItemListID = QBGetStringVal(myItemRet.ListID, 0)
                        .Type = myType
                        ' The value is turned into text and parsed back, as in the sibling routines.
                        .CreatedDT = Convert.ToDateTime(myItemRet.TimeCreated.GetValue.ToString)
                        .ModifiedDT = Convert.ToDateTime(myItemRet.TimeModified.GetValue.ToString)
                        .Name = QBGetStringVal(myItemRet.Name, 0)
                        ' FullName falls back to Name when QuickBooks did not return one.
                        .FullName = If(myItemRet.FullName IsNot Nothing, QBGetStringVal(myItemRet.FullName, 0), .Name)
                        ' Fields QuickBooks left out are skipped, so the ItemFromQB keeps its own
                        ' default values for them.
                        If myItemRet.IsActive IsNot Nothing Then .IsActive = Convert.ToBoolean(myItemRet.IsActive.GetValue.ToString)
                        .ParentRefListID = If(myItemRet.ParentRef IsNot Nothing, QBGetStringVal(myItemRet.ParentRef.ListID, 0), "")
                        .SalesDescription = QBGetStringVal(myItemRet.SalesDesc, 0)
                        If myItemRet.SalesPrice IsNot Nothing Then .SalesPrice = QBGetDecimalVal(myItemRet.SalesPrice)
                        .PurchaseDescription = QBGetStringVal(myItemRet.PurchaseDesc, 0)
                        If myItemRet.PurchaseCost IsNot Nothing Then .PurchaseCost = QBGetDecimalVal(myItemRet.PurchaseCost)
                        If myItemRet.AverageCost IsNot Nothing Then .AverageCost = QBGetDecimalVal(myItemRet.AverageCost)
                        If myItemRet.QuantityOnHand IsNot Nothing Then .QuantityOnHand = QBGetDecimalVal(myItemRet.QuantityOnHand)
                        If myItemRet.QuantityOnPurchaseOrders IsNot Nothing Then .QuantityOnPO = QBGetDecimalVal(myItemRet.QuantityOnPurchaseOrders)
                        If myItemRet.QuantityOnSalesOrders IsNot Nothing Then .QuantityOnSO = QBGetDecimalVal(myItemRet.QuantityOnSalesOrders)
                        .PreferredVendorListID = If(myItemRet.PrefVendorRef IsNot Nothing, QBGetStringVal(myItemRet.PrefVendorRef.ListID, 0), "")
                        .PreferredVendorFullName = If(myItemRet.PrefVendorRef IsNot Nothing, QBGetStringVal(myItemRet.PrefVendorRef.FullName, 0), "")
                        .MfrPartNumber = QBGetStringVal(myItemRet.ManufacturerPartNumber, 0)
                        .UOMListID = If(myItemRet.UnitOfMeasureSetRef IsNot Nothing, QBGetStringVal(myItemRet.UnitOfMeasureSetRef.ListID, 0), "")
                        .UOMFullName = If(myItemRet.UnitOfMeasureSetRef IsNot Nothing, QBGetStringVal(myItemRet.UnitOfMeasureSetRef.FullName, 0), "")
                        .SalesTaxCodeListID = If(myItemRet.SalesTaxCodeRef IsNot Nothing, QBGetStringVal(myItemRet.SalesTaxCodeRef.ListID, 0), "")
                        .SalesTaxCodeFullName = If(myItemRet.SalesTaxCodeRef IsNot Nothing, QBGetStringVal(myItemRet.SalesTaxCodeRef.FullName, 0), "")
                        ' Taxable when the item's tax code is the company's default taxable code
                        ' (from GetQBPreferences).
                        If .SalesTaxCodeFullName <> "" AndAlso DefaultTaxableSalesTaxCode <> "" Then .Taxable = (.SalesTaxCodeFullName = DefaultTaxableSalesTaxCode)
                    End With
                    ' The item is added before its custom fields and component lines, which copy
                    ' its ItemListID and timestamps.
                    pItemFromQBLO.Add(myItemFromQB)

                    'For pItem.DataExt_List
                    Dim pDataExtRetList As Interop.QBFC16.IDataExtRetList = myItemRet.DataExtRetList
                    If pDataExtRetList IsNot Nothing Then
                        For iiDataExt As Integer = 0 To pDataExtRetList.Count - 1
                            Dim pDataExt As Interop.QBFC16.IDataExtRet = pDataExtRetList.GetAt(iiDataExt)
                            Dim myItemCustomField As New RALRIREN.ItemCustomFieldFromQB
                            myItemCustomField.CompanyID = MyCompanyId
                            ' A custom field row has no ListID or timestamps of its own, so it
                            ' carries the parent item's values.
                            myItemCustomField.ItemListID = myItemFromQB.ItemListID
                            myItemCustomField.CreatedDT = myItemFromQB.CreatedDT
                            myItemCustomField.ModifiedDT = myItemFromQB.ModifiedDT
                            myItemCustomField.DataExtName = QBGetStringVal(pDataExt.DataExtName, 0)
                            myItemCustomField.DataExtValue = QBGetStringVal(pDataExt.DataExtValue, 200)
                            myItemCustomField.DataExtType = QBGetStringVal(pDataExt.DataExtType, 0)
                            pItemCustomFieldFromQBLO.Add(myItemCustomField)
                            If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("add itemcustomfield " & myItemCustomField.ItemListID & " " & myItemCustomField.DataExtName & " " & myItemCustomField.DataExtValue, 5, False, True, False, False, False, False, 3000000)
                        Next
                    End If

                    'For the component lines of a group or assembly
                    Dim pItemLineRetList As Interop.QBFC16.IItemLineRetList = myItemRet.ItemLineRetList
                    If pItemLineRetList IsNot Nothing Then
                        For iiLine As Integer = 0 To pItemLineRetList.Count - 1
                            Dim pItemLine As Interop.QBFC16.IItemLineRet = pItemLineRetList.GetAt(iiLine)
                            Dim myItemLine As New RALRIREN.ItemLineFromQB
                            myItemLine.CompanyID = MyCompanyId
                            myItemLine.ItemListID = myItemFromQB.ItemListID
                            ' LineNumber is the 1-based position in the component list; the third
                            ' component gets 3.
                            myItemLine.LineNumber = iiLine + 1
                            myItemLine.CreatedDT = myItemFromQB.CreatedDT
                            myItemLine.ModifiedDT = myItemFromQB.ModifiedDT
                            ' A component line takes its active flag from the parent item.
                            myItemLine.IsActive = myItemFromQB.IsActive
                            myItemLine.ItemLineListID = If(pItemLine.ItemRef IsNot Nothing, QBGetStringVal(pItemLine.ItemRef.ListID, 0), "")
                            myItemLine.LineItemFullName = If(pItemLine.ItemRef IsNot Nothing, QBGetStringVal(pItemLine.ItemRef.FullName, 0), "")
                            If pItemLine.Quantity IsNot Nothing Then myItemLine.LineItemQuantity = QBGetDecimalVal(pItemLine.Quantity)
                            pItemLineFromQBLO.Add(myItemLine)
                        Next
                    End If

                    ' These are overwritten on every pass, so only the last item's EditSequence and
                    ' ListID are returned.
                    pOutEditSequence = QBGetStringVal(myItemRet.EditSequence, 0)
                    pOutListID = myItemFromQB.ItemListID
                Else
                    fnDebug("Populate Items skipped an item of kind " & myORItemRet.ortype.ToString, 5, False, True, False, False, False, False, 3000000)
                End If

                ' "success" is set after every item, including skipped kinds. Only a cancel or an
                ' exception changes the outcome.
                pOutReason = "success"
                ' Enable the User to press the Preview Screen's Cancel button to stop
                Application.DoEvents()
                ' A cancel returns False with RetB = eRetB.Canceled. Items already added remain in the lists.
                If bStop Then _
                    Success = False : RetB = eRetB.Canceled : pOutReason = "Populate Items: User canceled sync" : Return Success
            Next i

            ' Reaching this point means the loop ran at least once and ended every pass on
            ' "success". Success is therefore True and pOutReason is returned empty on a normal
            ' finish.
            Success = (pOutReason.ToLower = "success")
            pOutReason = ""
            If Not Success Then pOutReason = "Populating RALRIREN Item info from QB data failed " & Messg

        Catch ex As Exception
            ' Any exception here ends the whole loop. Items added before it stay in the lists and
            ' the call returns False.
            pOutReason = "Populate RALRIREN Item Info Err=" & Success & " " & pOutReason
            ' The message is built inside its own Try so that a failure while reading the
            ' exception does not replace the original error.
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason & ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                ' Each level of the InnerException chain is checked for Nothing before it is read;
                ' a missing level is written as "n/a".
                pOutReason = pOutReason & ".  InnerExceptionMessage: " & If(Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
            Catch exx As Exception
            End Try
            ' The Finally block still runs before this False is returned.
            Return False
        Finally
            ' The Finally runs on every exit, including the early return for an empty list and the
            ' cancel return. Each call therefore logs its exit once.
            fnDebug("Populate Items Exit " & Success & " " & pOutReason & Messg, 5, False, True, False, False, False, False, 3000000)
            ' The log entry is written on every exit, whatever the outcome.
            ErrorLogHandling.WriteLog(INFO & vbTab & vbTab & vbTab & "Populate Items " & Messg, False, "", "", "", "", "", "", "Added")
        End Try

        Return Success

    End Function

#End Region

End Module
End Namespace
