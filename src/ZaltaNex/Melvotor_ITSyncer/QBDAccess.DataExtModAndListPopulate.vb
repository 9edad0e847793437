' Builds and sends a QuickBooks SDK request that changes one data extension value on a transaction
' or transaction line, and copies terms, sales rep, ship method and job type query results into
' FromQB objects for the RALRIREN tables. DataExtModTxnSub can append its request to a caller-held
' message set and send it later, so a batch is built with pDoNow False and then sent by one call
' with pDoOnly True on the same set. The four populate functions share one pattern: they append
' one object per SDK item to the caller's list, poll bStop between items, and report through
' pOutReason and the Boolean they return. Common.RetB carries the last dialog answer between these
' routines and their callers. Cancel there makes the modify routine exit, and a user stop in a
' populate routine sets it to Cancel.
#Region "Imports"

Imports Interop
Imports ZaltaNex.Melvotor_ITSyncer.QBDAccess
Imports ZaltaNex.RALRIREN
Imports ZaltaNex.Melvotor_ITSyncer.ErrorLogHandling
Imports ZaltaNex.Melvotor_ITSyncer.MelvotorITSync
Imports ZaltaNex.Melvotor_ITSyncer.Common
Imports ZaltaNex.Melvotor_ITSyncer.SQLStuff

#End Region

Namespace ZaltaNex.Melvotor_ITSyncer
    Partial Module QBDAccess


#Region "Const"

#End Region

#Region "Declarations"

#End Region

#Region "TxnDataExt"


#Region "Modify TxnDataExt"


        ''' <summary>
        ''' Returns True once the modify is queued (pDoNow False) or sent and accepted, and False
        ''' otherwise. Failures with the lock status are retried, and with pDoAddIfFails set, status
        ''' 3120 falls back to an add. pOutReason carries the last request or error text back to the
        ''' caller.
        ''' </summary>
        Public Function DataExtModTxnSub(ByRef pField As String, ByRef pData As String, ByRef pTxnID As String,
                                     Optional ByRef pLineTxnID As String = "",
                                     Optional ByRef pTxnType As Interop.QBFC16.ENTxnDataExtType = qbfc16.ENTxnDataExtType.tdetInvoice,
                                     Optional ByRef pOwner As String = "0",
                                     Optional ByRef pDoAddIfFails As Boolean = False,
                                     Optional ByVal pReportErr As Boolean = True,
                                     Optional ByRef pOutInRequestMsgSet As Interop.QBFC16.IMsgSetRequest = Nothing,
                                     Optional pClear As Boolean = True,
                                     Optional ByVal pDoNow As Boolean = True, Optional ByVal pDoOnly As Boolean = False,
                                     Optional ByRef pOutReason As String = "") As Boolean
            'modify Txndata extension
            'modify single transences at a time

            Dim LockNum As Integer
            ' Counts failed sends across the retry loop. The first two lock failures retry on
            ' their own after a pause; from the third on, the user is asked instead.
            Dim RetryCount As Integer
            Dim LockInfo As String = ""
            ' Selects what the MyTesting branch of the error handler does. Nothing here assigns
            ' it, so it stays 0, which resumes at the statement that failed.
            Dim TestAction As Integer

            ' Any runtime error below, including a COM error from an SDK setter, jumps to L2,
            ' which reports it and leaves through L1.
            On Error GoTo L2

            Dim DataExtMod As Interop.QBFC16.IDataExtMod

            ' pDoOnly skips validation and request building and sends pOutInRequestMsgSet exactly
            ' as the caller built it in earlier calls.
            If pDoOnly Then GoTo DoNowSection
            ' An empty value or empty TxnID leaves before any QuickBooks call. The function result
            ' is still its default False, so the caller sees a failure.
            If pData = "" Then GoTo L1
            If pTxnID = "" Then GoTo L1

            QBOpen("", "", True, False, False, True, False, "")
            ' With pClear (the default) a new message set replaces whatever the caller passed in.
            ' To batch several modifies, pass pClear False together with the set from the previous
            ' call.
            If pClear OrElse pOutInRequestMsgSet Is Nothing Then
                pOutInRequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)
                If intLogVerbosity >= eLogVerbosity.Debug Then fnDebug("QBCountry = " & QBCountry & ", qbMaj = " & CStr(qbMaj) & ", qbMin = " & CStr(qbMin), 5, False, True, False, False, False, False, 3000000)
                ' roeContinue makes QuickBooks process the remaining requests in the set when one
                ' of them fails, which matters once several modifies share a batch.
                pOutInRequestMsgSet.Attributes.OnError = qbfc16.ENRqOnError.roeContinue
            End If

            DataExtMod = pOutInRequestMsgSet.AppendDataExtModRq()
            DataExtMod.OwnerID.SetValue(pOwner)
            DataExtMod.DataExtName.SetValue(pField)
            DataExtMod.ORListTxn.TxnDataExt.TxnID.SetValue(pTxnID) 'set xactn edited
            ' pTxnType defaults to invoice, so callers that modify any other transaction type must
            ' pass it.
            DataExtMod.ORListTxn.TxnDataExt.TxnDataExtType.SetValue(pTxnType) 'required to make sure which type og xactn
            ' The line ID is set only when one is supplied. Without it the request targets the
            ' transaction itself rather than one of its lines.
            If pLineTxnID <> "" Then
                QBSetVal(DataExtMod.ORListTxn.TxnDataExt.TxnLineID, pLineTxnID, False, False, False, True)
            End If

            ' Values longer than DataExtMaxLen are cut, not rejected. For example, if the limit
            ' were 30, a 45-character value would be stored as its first 30 characters. A shorter
            ' value passes through whole.
            DataExtMod.DataExtValue.SetValue(Left(pData, DataExtMaxLen))

            ' In queue-only mode True means only that the request was appended. Nothing is applied
            ' until a later call sends the set with pDoOnly True.
            If Not pDoNow Then
                DataExtModTxnSub = True
                GoTo L1
            End If

DoNowSection:
RetrySection:
            ' When an add fallback is allowed, qbDoRequest gets False for error reporting, so no
            ' dialog appears for a failure the add may still cure. The response lands in the
            ' shared ResponseMsgSetX.
            If Not qbDoRequest("Data Ext Mod fld=" & pField, False, pOutInRequestMsgSet, ResponseMsgSetX, True, If(pDoAddIfFails, False, pReportErr), Nothing, False, Nothing, Nothing, Nothing, False, "", Nothing, pOutReason) Then
                ' A Cancel answer given during the request ends the call with False, with no retry
                ' and no fallback.
                If Common.RetB = DialogResult.Cancel Then GoTo L1

                RetryCount += 1
                ' Status 3175 is treated as a lock, as the debug text says. With the count checked
                ' after the increment, failures 1 and 2 wait 2 seconds and resend; failure 3 drops
                ' through to the prompt.
                If pOutReason.Contains("Status: Code = 3175") AndAlso RetryCount < 3 Then
                    fnDebug("Data Ext Mod Txn Sub Retry due to Lock " & CStr(LockNum) & " " & LockInfo, 5, False, True, False, False, False, False, 3000000)
                    Threading.Thread.Sleep(2000)
                    GoTo RetrySection
                End If

                ' After the automatic retries run out, the user decides. Yes resends, and every
                ' later lock failure prompts again because RetryCount is already at least 3. Ern
                ' and Erd are shared fields and are not set on this path.
                If pOutReason.Contains("Status: Code = 3175") Then
                    Msg = "QB Message: " & CStr(Ern) & " " & Erd
                    DoErrorsNoReturnCancelStop(Msg, ErrorC, "Hit YES to retry, No to Continue, Cancel to ABORT import", 3, -5, False, False, True, 1, False, Nothing)
                    If Common.RetB = DialogResult.Yes Then GoTo RetrySection
                End If

                ' The add path runs only when pDoAddIfFails is set and the failure reason has
                ' status 3120. The add's result alone decides the return value, and pOutReason is
                ' passed on so it ends up holding the add's reason.
                If pDoAddIfFails AndAlso pOutReason.Contains("Status: Code = 3120") Then
                    If DataExtAddTxnSub(pField, pData, pTxnID, pLineTxnID, pTxnType, pOwner, False, pReportErr, Nothing, True, True, False, pOutReason) Then
                        DataExtModTxnSub = True
                    Else
                        If Common.RetB = DialogResult.Cancel Then GoTo L1
                    End If
                Else
                    ' Every other failure shows a warning. Cancel and the other answers all end
                    ' with the result False; Cancel just leaves first.
                    DoErrorsNoReturnStd(Msg, Warning, "Hit YES to continue, NO to terminate, Cancel to STOP process", 3, 7, False, False, True, 1, True, Nothing)
                    If Common.RetB = DialogResult.Cancel Then GoTo L1
                End If
            Else
                DataExtModTxnSub = True
            End If

' Single exit for every path, including the error handler, so each call logs its result, reason,
' field and value exactly once.
L1:
            fnDebug("Data Ext Mod Txn Sub exit " & CStr(DataExtModTxnSub) & " " & pOutReason & " Field=" & pField & " data=" & pData, 5, False, True, False, False, False, False, 3000000)
            Exit Function

' Copies the error into the shared Ern and Erd and into pOutReason before anything else can change
' Err.
L2:
            Ern = Err.Number
            Erd = Err.Description
            pOutReason = "Data Ext Mod Txn Sub err " & CStr(Ern) & " " & Erd
            fnDebug(pOutReason, 5, False, True, False, False, False, False, 3000000)
            If MyTesting Then
                Select Case TestAction
                    Case 0
                        Resume
                    Case 1
                        Return False
                    Case 2
                        Resume Next
                End Select
            End If

            DataExtModTxnSub = False

            ' An error equal to qbErrNotInVer returns False quietly without a dialog. Every other
            ' error shows one before leaving.
            If Ern = qbErrNotInVer Then Resume L1 'Your QuickBooks does not support this ...

            DoErrorsNoReturn(pOutReason, ErrorC & vbTab & vbTab & vbTab & vbTab & pOutReason, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
            Resume L1
        End Function

#End Region

#End Region

#Region "PopulateTables"


        ''' <summary>
        ''' Returns a Boolean boxed as Object. An empty or missing collection leaves through Exit
        ''' Try with RetB still True, so the caller gets True with reason "no Terms" and an
        ''' unchanged list.
        ''' </summary>
        Private Function PopulateRALRIRENTermsData(ByVal pTermsCol As Collection, ByRef pPaymentTermFromQBLO As List(Of PaymentTermFromQB), Optional ByRef pOutReason As String = "") As Object
            Dim EdiMsg As String = "" ' ErrMsgBoxDS
            Dim RetB As Boolean = True

            Try
                If pTermsCol Is Nothing OrElse pTermsCol.Count < 1 Then
                    pOutReason = "no Terms"
                    Exit Try
                End If
                ' Each collection item is cast to the terms OR wrapper, which holds either a
                ' standard or a date-driven terms record.
                For Each tmpTerms As qbfc16.IORTermsRet In pTermsCol
                    Dim PaymentTermFromQBLO As New PaymentTermFromQB
                    PaymentTermFromQBLO.CompanyID = MyCompanyId
                    Dim tmpIterm As qbfc16.IDateDrivenTermsRet
                    Dim tmpDoneObj As Object = Nothing
                    tmpIterm = tmpTerms.DateDrivenTermsRet
                    Dim tmpIterm2 As qbfc16.IStandardTermsRet = tmpTerms.StandardTermsRet
                    ' Standard terms are checked first. Otherwise the date-driven record is read,
                    ' and if that is also absent, the first property read throws and the Catch
                    ' records the failure.
                    If tmpIterm2 IsNot Nothing Then
                        tmpDoneObj = tmpIterm2
                        PaymentTermFromQBLO.StdDueDays = tmpIterm2.StdDueDays.GetValue
                        PaymentTermFromQBLO.StdDiscountDays = tmpIterm2.StdDiscountDays.GetValue
                        PaymentTermFromQBLO.DiscountPct = tmpIterm2.DiscountPct.GetValue
                    Else
                        tmpDoneObj = tmpIterm
                        PaymentTermFromQBLO.DDDayOfMonthDue = tmpIterm.DayOfMonthDue.GetValue
                        PaymentTermFromQBLO.DDDiscountDayOfMonth = tmpIterm.DiscountDayOfMonth.GetValue
                        PaymentTermFromQBLO.DiscountPct = tmpIterm.DiscountPct.GetValue
                        PaymentTermFromQBLO.DDDueNextMonthDays = tmpIterm.DueNextMonthDays.GetValue
                    End If
                    ' tmpDoneObj is declared as Object, so ListID, name and the time fields are
                    ' bound at run time on whichever terms interface was picked above.
                    If tmpDoneObj IsNot Nothing Then
                        ' The value is HTML-decoded twice after turning "&quot;" into a quote,
                        ' which unwinds text that was escaped twice. For example, "&amp;amp;"
                        ' becomes "&amp;" and then "&".
                        PaymentTermFromQBLO.PaymentTermListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpDoneObj.ListID.GetValue().ToString().Replace("&quot;", """")))
                        PaymentTermFromQBLO.Name = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpDoneObj.name.GetValue().ToString().Replace("&quot;", """")))
                        PaymentTermFromQBLO.IsActive = tmpDoneObj.IsActive.GetValue
                        PaymentTermFromQBLO.CreatedDT = tmpDoneObj.TimeCreated.GetValue
                        PaymentTermFromQBLO.ModifiedDT = tmpDoneObj.TimeModified.GetValue
                    End If

                    ' The object was just created with New, so the check always passes and every
                    ' item adds one entry.
                    If PaymentTermFromQBLO IsNot Nothing Then pPaymentTermFromQBLO.Add(PaymentTermFromQBLO)
                    pOutReason = "success"
                    ' Lets pending window messages run between items so bStop can change while the
                    ' loop is running.
                    Application.DoEvents()
                    ' On a stop, entries already added stay in the caller's list. RetB becomes
                    ' False and Common.RetB is set to Cancel so callers can tell a cancel apart
                    ' from an error.
                    If bStop = True Then
                        RetB = False
                        Common.RetB = DialogResult.Cancel

                        pOutReason = "Populate Terms: User canceled sync"
                        Exit Try
                    End If
                Next


                ' Every completed pass sets the reason to "success", so a loop that reaches its
                ' end yields True. The reason is then cleared, so a True result comes back with an
                ' empty reason.
                RetB = (pOutReason.ToLower = "success")

                pOutReason = ""
                If Not RetB Then pOutReason = "Populating RALRIREN terms info from QB data failed " & EdiMsg

            Catch ex As Exception
                ' The reason keeps the RetB value at the time of the throw plus the prior reason.
                ' Entries added before the failing item remain in the list.
                pOutReason = "Populate RALRIREN Terms MelvotorIt Terms Err=" & RetB & " " & pOutReason
                RetB = False
                ' Building the detail text is wrapped in its own Try so a failure there cannot
                ' replace the original exception's outcome.
                Try
                    pOutReason &= ".   Message: " & ex.Message
                    pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex2 As Exception
                End Try
            Finally
                ' Runs on every exit path. EdiMsg is never assigned, so the WriteLog line holds
                ' only the fixed label.
                fnDebug("Populate Terms Exit " & RetB & " " & pOutReason & EdiMsg, 5, False, True, False, False, False, False, 3000000)
                Dim tmpErrMsgBox As String = "INFO" & vbTab & vbTab & vbTab & "Populate Terms "
                WriteLog(tmpErrMsgBox & EdiMsg, False, "", "", "", "", "", "", "Added")
            End Try
            Return RetB
        End Function


        ''' <summary>
        ''' Adds one SalesRepFromQB per item, with the same empty, stop and result rules as
        ''' PopulateRALRIRENTermsData.
        ''' </summary>
        Private Function PopulateRALRIRENSalesRepData(ByVal pSalesRepCol As Collection, ByRef pSalesRepFromQBLO As List(Of SalesRepFromQB), Optional ByRef pOutReason As String = "") As Object
            Dim EdiMsg As String = "" ' ErrMsgBoxDS
            Dim RetB As Boolean = True

            Try
                If pSalesRepCol Is Nothing OrElse pSalesRepCol.Count < 1 Then
                    pOutReason = "no SalesRep"
                    Exit Try
                End If
                For Each tmpSalesRep As qbfc16.ISalesRepRet In pSalesRepCol

                    ' please note that classes used for retrieving data from the
                    ' database have names with "FromQB" at the end and classes
                    ' used for serializing and sending data to database on the
                    '  server side have names with "ToQB" at the end
                    Dim SalesRepFromQBLO As New SalesRepFromQB
                    SalesRepFromQBLO.CompanyID = MyCompanyId

                    ' A Nothing item skips all field reads but still adds an entry that carries
                    ' only CompanyID.
                    If tmpSalesRep Is Nothing Then GoTo DoneSalesRepObj
                    ' A missing ListID or Initial is stored as the literal text "NULL", not as
                    ' Nothing.
                    If tmpSalesRep.ListID IsNot Nothing Then
                        SalesRepFromQBLO.SalesRepListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpSalesRep.ListID.GetValue.ToString.Replace("&quot;", """")))
                    Else
                        SalesRepFromQBLO.SalesRepListID = "NULL"
                    End If

                    If tmpSalesRep.Initial IsNot Nothing Then
                        SalesRepFromQBLO.SalesRepInitial = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpSalesRep.Initial.GetValue.Replace("&quot;", """")))
                    Else
                        SalesRepFromQBLO.SalesRepInitial = "NULL"
                    End If

                    ' These three fields are read without null checks, so a missing one throws
                    ' into the Catch.
                    SalesRepFromQBLO.IsActive = tmpSalesRep.IsActive.GetValue
                    SalesRepFromQBLO.CreatedDT = tmpSalesRep.TimeCreated.GetValue
                    SalesRepFromQBLO.ModifiedDT = tmpSalesRep.TimeModified.GetValue
                    ' Without an entity ref, the full name becomes an empty string while the ref
                    ' ListID becomes "NULL", so the two fields use different placeholders.
                    If tmpSalesRep.SalesRepEntityRef IsNot Nothing Then
                        SalesRepFromQBLO.SalesRepFullName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpSalesRep.SalesRepEntityRef.FullName.GetValue.ToString.Replace("&quot;", """")))
                        SalesRepFromQBLO.SalesRepRefListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpSalesRep.SalesRepEntityRef.ListID.GetValue.ToString.Replace("&quot;", """")))
                    Else
                        SalesRepFromQBLO.SalesRepFullName = ""
                        SalesRepFromQBLO.SalesRepRefListID = "NULL"
                    End If

DoneSalesRepObj:
                    If SalesRepFromQBLO IsNot Nothing Then pSalesRepFromQBLO.Add(SalesRepFromQBLO)
                    pOutReason = "success"
                    Application.DoEvents()
                    If bStop = True Then
                        RetB = False
                        Common.RetB = DialogResult.Cancel

                        pOutReason = "Populate SalesRep: User canceled sync"
                        Exit Try
                    End If
                Next


                ' Same completion rule as the terms routine: reaching the end of the loop gives
                ' True and an empty reason.
                RetB = (pOutReason.ToLower = "success")

                pOutReason = ""
                If Not RetB Then pOutReason = "Populating RALRIREN SalesRep info from QB data failed " & EdiMsg

            Catch ex As Exception
                pOutReason = "Populate RALRIREN SalesRep MelvotorIt SalesRep Err=" & RetB & " " & pOutReason
                RetB = False
                Try
                    pOutReason &= ".   Message: " & ex.Message
                    pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex2 As Exception
                End Try
            Finally
                fnDebug("Populate SalesRep Exit " & RetB & " " & pOutReason & EdiMsg, 5, False, True, False, False, False, False, 3000000)
                Dim tmpErrMsgBox As String = "INFO" & vbTab & vbTab & vbTab & "Populate SalesRep "
                WriteLog(tmpErrMsgBox & EdiMsg, False, "", "", "", "", "", "", "Added")
            End Try
            Return RetB
        End Function


        ''' <summary>
        ''' Adds one ShipMethodFromQB per item, reading the SDK list by zero-based GetAt. The empty,
        ''' stop and result rules match PopulateRALRIRENTermsData.
        ''' </summary>
        Private Function PopulateRALRIRENShipMethodData(ByVal pShipMethodRetList As qbfc16.IShipMethodRetList, ByRef pShipMethodFromQBLO As List(Of ShipMethodFromQB), Optional ByRef pOutReason As String = "") As Object
            Dim EdiMsg As String = "" ' ErrMsgBoxDS
            Dim RetB As Boolean = True

            Try
                If pShipMethodRetList Is Nothing OrElse pShipMethodRetList.Count < 1 Then
                    pOutReason = "no ShipMethods"
                    Exit Try
                End If
                ' The index runs from 0 to Count - 1 because GetAt on SDK ret lists is zero-based.
                For i As Integer = 0 To pShipMethodRetList.Count - 1

                    Dim tmpShipMethodRet As qbfc16.IShipMethodRet = pShipMethodRetList.GetAt(i)

                    ' please note that classes used for retrieving data from the
                    ' database have names with "FromQB" at the end and classes
                    ' used for serializing and sending data to database on the
                    '  server side have names with "ToQB" at the end
                    Dim ShipMethodFromQBLO As New ShipMethodFromQB
                    ShipMethodFromQBLO.CompanyID = MyCompanyId

                    ' A Nothing item still adds an entry that carries only CompanyID.
                    If tmpShipMethodRet IsNot Nothing Then
                        If tmpShipMethodRet.ListID IsNot Nothing Then
                            ShipMethodFromQBLO.ShipMethodListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpShipMethodRet.ListID.GetValue.ToString.Replace("&quot;", """")))
                        Else
                            ShipMethodFromQBLO.ShipMethodListID = "NULL"
                        End If

                        If tmpShipMethodRet.Name IsNot Nothing Then
                            ShipMethodFromQBLO.Name = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpShipMethodRet.Name.GetValue().ToString().Replace("&quot;", """")))
                        Else
                            ShipMethodFromQBLO.Name = "NULL"
                        End If

                        ' IsActive and the time fields are read without the null checks used for
                        ' ListID and Name.
                        ShipMethodFromQBLO.IsActive = tmpShipMethodRet.IsActive.GetValue
                        ShipMethodFromQBLO.CreatedDT = tmpShipMethodRet.TimeCreated.GetValue
                        ShipMethodFromQBLO.ModifiedDT = tmpShipMethodRet.TimeModified.GetValue
                    End If

                    If ShipMethodFromQBLO IsNot Nothing Then pShipMethodFromQBLO.Add(ShipMethodFromQBLO)
                    pOutReason = "success"
                    Application.DoEvents()
                    If bStop = True Then
                        RetB = False
                        Common.RetB = DialogResult.Cancel

                        pOutReason = "Populate ShipMethod: User canceled sync"
                        Exit Try
                    End If
                Next


                ' Reaching the end of the loop gives True and clears the reason; a stop or an
                ' exception gives False.
                RetB = (pOutReason.ToLower = "success")

                pOutReason = ""
                If Not RetB Then pOutReason = "Populating RALRIREN ShipMethod info from QB data failed " & EdiMsg

            Catch ex As Exception
                pOutReason = "Populate RALRIREN ShipMethod MelvotorIt ShipMethod Err=" & RetB & " " & pOutReason
                RetB = False
                Try
                    pOutReason &= ".   Message: " & ex.Message
                    pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex2 As Exception
                End Try
            Finally
                fnDebug("Populate ShipMethod Exit " & RetB & " " & pOutReason & EdiMsg, 5, False, True, False, False, False, False, 3000000)
                Dim tmpErrMsgBox As String = "INFO" & vbTab & vbTab & vbTab & "Populate ShipMethod "
                WriteLog(tmpErrMsgBox & EdiMsg, False, "", "", "", "", "", "", "Added")
            End Try
            Return RetB
        End Function


        ''' <summary>
        ''' Adds one JobTypeFromQB per item, reading the SDK list by zero-based GetAt. The empty,
        ''' stop and result rules match PopulateRALRIRENTermsData.
        ''' </summary>
        Private Function PopulateRALRIRENJobTypeData(ByVal pJobTypeRetList As qbfc16.IJobTypeRetList, ByRef pJobTypeFromQBLO As List(Of JobTypeFromQB), Optional ByRef pOutReason As String = "") As Object
            Dim EdiMsg As String = "" ' ErrMsgBoxDS
            Dim RetB As Boolean = True

            Try
                If pJobTypeRetList Is Nothing OrElse pJobTypeRetList.Count < 1 Then
                    pOutReason = "no JobTypes"
                    Exit Try
                End If
                For i As Integer = 0 To pJobTypeRetList.Count - 1

                    Dim tmpJobTypeRet As qbfc16.IJobTypeRet = pJobTypeRetList.GetAt(i)

                    ' please note that classes used for retrieving data from the
                    ' database have names with "FromQB" at the end and classes
                    ' used for serializing and sending data to database on the
                    '  server side have names with "ToQB" at the end
                    Dim JobTypeFromQBLO As New JobTypeFromQB
                    JobTypeFromQBLO.CompanyID = MyCompanyId

                    ' A Nothing item still adds an entry that carries only CompanyID.
                    If tmpJobTypeRet IsNot Nothing Then
                        If tmpJobTypeRet.ListID IsNot Nothing Then
                            JobTypeFromQBLO.JobTypeListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpJobTypeRet.ListID.GetValue.ToString.Replace("&quot;", """")))
                        Else
                            JobTypeFromQBLO.JobTypeListID = "NULL"
                        End If

                        If tmpJobTypeRet.Name IsNot Nothing Then
                            JobTypeFromQBLO.Name = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpJobTypeRet.Name.GetValue().ToString().Replace("&quot;", """")))
                        Else
                            JobTypeFromQBLO.Name = "NULL"
                        End If

                        If tmpJobTypeRet.FullName IsNot Nothing Then
                            JobTypeFromQBLO.FullName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpJobTypeRet.FullName.GetValue().ToString().Replace("&quot;", """")))
                        Else
                            JobTypeFromQBLO.FullName = "NULL"
                        End If

                        ' When ParentRef is absent, both parent fields keep the JobTypeFromQB
                        ' defaults instead of "NULL". Only a present ref with a missing part gets
                        ' the "NULL" text.
                        If tmpJobTypeRet.ParentRef IsNot Nothing Then
                            If tmpJobTypeRet.ParentRef.FullName IsNot Nothing Then
                                JobTypeFromQBLO.ParentJobTypeFullName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpJobTypeRet.ParentRef.FullName.GetValue().ToString().Replace("&quot;", """")))
                            Else
                                JobTypeFromQBLO.ParentJobTypeFullName = "NULL"
                            End If

                            If tmpJobTypeRet.ParentRef.ListID IsNot Nothing Then
                                JobTypeFromQBLO.ParentJobTypeListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(tmpJobTypeRet.ParentRef.ListID.GetValue.ToString.Replace("&quot;", """")))
                            Else
                                JobTypeFromQBLO.ParentJobTypeListID = "NULL"
                            End If
                        End If

                        JobTypeFromQBLO.IsActive = tmpJobTypeRet.IsActive.GetValue
                        JobTypeFromQBLO.CreatedDT = tmpJobTypeRet.TimeCreated.GetValue
                        JobTypeFromQBLO.ModifiedDT = tmpJobTypeRet.TimeModified.GetValue
                    End If

                    ' Every item adds one entry, including a Nothing item, before the stop check
                    ' runs.
                    If JobTypeFromQBLO IsNot Nothing Then pJobTypeFromQBLO.Add(JobTypeFromQBLO)
                    pOutReason = "success"
                    Application.DoEvents()
                    If bStop = True Then
                        RetB = False
                        Common.RetB = DialogResult.Cancel

                        pOutReason = "Populate JobType: User canceled sync"
                        Exit Try
                    End If
                Next


                ' Reaching the end of the loop gives True and an empty reason. A stop part-way
                ' through leaves the entries already added in the list and returns False.
                RetB = (pOutReason.ToLower = "success")

                pOutReason = ""
                If Not RetB Then pOutReason = "Populating RALRIREN JobType info from QB data failed " & EdiMsg

            Catch ex As Exception
                pOutReason = "Populate RALRIREN JobType MelvotorIt JobType Err=" & RetB & " " & pOutReason
                RetB = False
                Try
                    pOutReason &= ".   Message: " & ex.Message
                    pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                    pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException IsNot Nothing AndAlso ex.InnerException.InnerException IsNot Nothing, ex.InnerException.InnerException.Message.ToString, "n/a")
                Catch ex2 As Exception
                End Try
            Finally
                fnDebug("Populate JobType Exit " & RetB & " " & pOutReason & EdiMsg, 5, False, True, False, False, False, False, 3000000)
                Dim tmpErrMsgBox As String = "INFO" & vbTab & vbTab & vbTab & "Populate JobType "
                WriteLog(tmpErrMsgBox & EdiMsg, False, "", "", "", "", "", "", "Added")
            End Try
            Return RetB
        End Function
#End Region

    End Module
End Namespace
