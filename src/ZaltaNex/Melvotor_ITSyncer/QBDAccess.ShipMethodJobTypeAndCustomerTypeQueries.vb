Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess



#Region "ship method"

    ''' <summary>
    ''' Loads ship methods into pShipMethodFromQBLO. A non-empty pListID or pName selects a single
    ''' record and ignores pActive and the date bounds. Otherwise the active and modified-date
    ''' filters apply, and a date left at its default means no bound. pOutReason receives the status
    ''' code and message when the host reports an error.
    ''' </summary>
    Public Function ShipMethodQuerySub(ByRef pShipMethodFromQBLO As List(Of ZaltaNex.RALRIREN.ShipMethodFromQB), Optional ByRef pName As String = "", Optional ByRef pListID As String = "", Optional ByRef ShipMethodCollection As Collection = Nothing, Optional ByVal pFromModDateTime As Date = #12:00:00 AM#, Optional ByVal pToModDateTime As Date = #12:00:00 AM#, Optional ByVal pActive As Interop.QBFC16.ENActiveStatus = Interop.QBFC16.ENActiveStatus.asAll, Optional ByRef pOutReason As String = "") As Boolean


        ' Paramaters are QuickBooks Display Name ShipMethod name and Quickbooks ListID
        ' Output is a Collection of ShipMethll

        Dim iteration As Integer
        Dim StrFr As String = "", strTo As String = "", WhereAt As String = ""

        ' Any run-time error, including one raised by a COM call, lands in ErrHandler1, which logs
        ' the request and response XML.
        On Error GoTo ErrHandler1

        Dim RequestMsgSet As Interop.QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As Interop.QBFC16.IMsgSetResponse
        Dim ShipMethodRq As Interop.QBFC16.IShipMethodQuery
        Dim ShipMethodRet As Interop.QBFC16.IShipMethodRet
        Dim ShipMethodRetList As Interop.QBFC16.IShipMethodRetList
        Dim i As Integer
        Dim StatusCode As Integer
        Dim StatusMessage As String
        Dim StatusSeverity As String
        Dim items() As String
        Dim items1() As String
        Dim ln As String

        If Common.intLogVerbosity >= eLogVerbosity.Debug Then
            ln = "ShipMethod Query Sub Entered - NOT using iteration " & pName & ", " & pListID & " Mod From=" & pFromModDateTime & " Mod to=" & pToModDateTime
            Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)
        End If

        Common.WhereAt = "ShipMethodQuerySub"

        ' CreateMsgSetRequest below dereferences QBSessionManager. If it is still Nothing after
        ' this, the call raises and ErrHandler1 takes over.
        If QBOpened = False Then
            Call QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)

        If intLogVerbosity >= eLogVerbosity.Debug Then
            ln = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
            Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)
        End If

        RequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue
        RequestMsgSet.ClearRequests()

        ShipMethodRq = RequestMsgSet.AppendShipMethodQueryRq()

        ' Initialize the paging feature:
        'Set the current page marker:  
        Dim StartPage As String = ""
        Dim EndPage As String = ""

        ReDim items(iteration + 20)
        ReDim items1(iteration + 20)

        ' If QB reject complaining about more than 500 returned, and the ListID only returns one item, it is likely  ore than 500 Default returned in 
        '..without this filter (and lack of raise of error). That is - this filter is needed, or we need to set or increase what is described thus:

        If pListID <> "" Or pName <> "" Then    ' If searching for one Item by ListID or Name
            ' ListID takes precedence: when both are given, pName is not sent.
            If pListID = "" Then
                ' CObj makes these calls late-bound, so the member names are resolved only at run
                ' time and a failure goes to ErrHandler1.
                QBAddVal(CObj(ShipMethodRq).ORShipMethodQuery.FullNameList, pName, False)
            Else
                QBAddVal(CObj(ShipMethodRq).ORShipMethodQuery.ListIDList, pListID, False)
            End If

        Else    ' Else we are looping thru by Mod Date - With modified last N days, we should never have > maxreturned (99% sure)
            ' A value of zero or below leaves ActiveStatus unset instead of sending it.
            If pActive > 0 Then
                ShipMethodRq.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
            End If

            ' #12:00:00 AM# is the Date default (midnight, 1 January of year 1) and stands for "no
            ' bound" on either end.
            If pFromModDateTime <> #12:00:00 AM# Or pToModDateTime <> #12:00:00 AM# Then
                Dim HasTime As Boolean
                If pFromModDateTime <> #12:00:00 AM# Then
                    StrFr = pFromModDateTime
                    ' Converting a Date to a string omits the time when it is exactly midnight, so
                    ' no space appears and HasTime is False. A midnight bound is therefore sent as
                    ' a date only, and any other time as date plus time. InStr returns the
                    ' position of the space, and any non-zero position converts to True.
                    HasTime = (InStr(StrFr, " "))
                    ShipMethodRq.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, HasTime)
                End If
                If pToModDateTime <> #12:00:00 AM# Then
                    StrFr = pToModDateTime
                    HasTime = (InStr(StrFr, " "))
                    ShipMethodRq.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, HasTime)
                End If
            End If

        End If

        ' Do the Request and get the response message set object
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' Only one query was appended, so index 0 is its response.
        Response = ResponseMsgSet.ResponseList.GetAt(0)

        StatusCode = Response.StatusCode
        StatusMessage = Response.StatusMessage
        StatusSeverity = Response.StatusSeverity
        Msg = "ShipMethod Query Status: Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
        ' Preset to True. It becomes False when the host reports an error or populating the list fails.
        ShipMethodQuerySub = True
        ShipMethodRetList = Response.Detail
        ' Status 1 is treated as success with nothing to load, and the list is left untouched.
        If StatusCode = 1 Then
            ' Curious, QB SDK processing differs depending on Query by Employee or Transaction vs Name or ID
            ShipMethodQuerySub = True     ' So apparently it DOES return Status 1 when Zero items found
        Else
            ' Codes above 1 other than 530 are errors. For example, code 7 sets pOutReason to "7 "
            ' followed by the message. Codes 0 and 530, and any negative code, fall through and
            ' load whatever Detail holds.
            If StatusCode > 1 And StatusCode <> 530 Then        ' If StatusCode > 0 then an error occured and is reported in StatusMessage
                pOutReason = StatusCode & " " & StatusMessage
                ShipMethodQuerySub = False
                Err.Raise(StatusCode, "ShipMethodQuerySub", StatusMessage)
            End If
            ' Detail can be Nothing even when the status is 0. The list then stays unchanged and
            ' the result stays True.
            If Not ShipMethodRetList Is Nothing Then        ' This code execs when Status = 0
                If Not PopulateRALRIRENShipMethodData(ShipMethodRetList, pShipMethodFromQBLO, pOutReason) Then
                    If pOutReason <> " " Then
                        Call fnDebug("Creating pShipMethodFromQBLO from ShipMethodRetList failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                    End If
                    ShipMethodQuerySub = False
                    ' Jumps past the end-of-query log line straight to the exit logging.
                    If RetB = eRetB.Canceled Then GoTo Err1
                Else
                    ShipMethodQuerySub = True
                End If
            Else
                ' Must handle no items returned - Status = 0 - F ShipMethod Initial data load with start date - no items returned
            End If
            If intLogVerbosity >= eLogVerbosity.Debug Then Call fnDebug("ShipMethod Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
        End If

' Shared exit for success, failure and the return from ErrHandler1. The count is of the raw list
' returned by the host, not of entries added to pShipMethodFromQBLO, and reads " None " when
' Detail was Nothing.
Err1:
        ' get count of ShipMethodFromQBLO
        Dim lc As String
        If ShipMethodRetList Is Nothing Then
            lc = " None "
        Else
            lc = " Count=" & ShipMethodRetList.Count
        End If
        If intLogVerbosity >= eLogVerbosity.Debug Then
            Call fnDebug("ShipMethod Query Sub Exit " & lc, 5, False, True, False, False, False, False, 3000000)
        End If

        Exit Function

' Reached by run-time errors and by the status-code branch above. Both paths log the error, then
' the full request and response XML when those objects exist.
ErrHandler1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "ShipMethod Query Sub  err=" & Ern & " " & Erd
        Call fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)

        If Not RequestMsgSet Is Nothing Then
            Call fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If

        ' Still Nothing when the failure happened before or inside DoRequests.
        If Not ResponseMsgSet Is Nothing Then
            Call fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        Resume Err1

    End Function
#End Region

#Region "job types"

    ''' <summary>
    ''' Same flow and rules as ShipMethodQuerySub, loading job types into pJobTypeFromQBLO. Unlike
    ''' the ship-method query, the entry, end and exit lines are logged at every verbosity level.
    ''' </summary>
    Public Function JobTypeQuerySub(ByRef pJobTypeFromQBLO As List(Of ZaltaNex.RALRIREN.JobTypeFromQB), Optional ByRef pName As String = "", Optional ByRef pListID As String = "", Optional ByRef JobTypeCollection As Collection = Nothing, Optional ByVal pFromModDateTime As Date = #12:00:00 AM#, Optional ByVal pToModDateTime As Date = #12:00:00 AM#, Optional ByVal pActive As Interop.QBFC16.ENActiveStatus = Interop.QBFC16.ENActiveStatus.asAll, Optional ByRef pOutReason As String = "") As Boolean


        ' Paramaters are QuickBooks Display Name JobType name and Quickbooks ListID
        ' Output is a Collection of list records

        Dim iteration As Integer
        Dim StrFr As String = "", strTo As String = "", WhereAt As String = ""

        On Error GoTo ErrHandler1

        Dim RequestMsgSet As Interop.QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As Interop.QBFC16.IMsgSetResponse
        Dim JobTypeRq As Interop.QBFC16.IJobTypeQuery
        Dim JobTypeRet As Interop.QBFC16.IJobTypeRet
        Dim JobTypeRetList As Interop.QBFC16.IJobTypeRetList

        Dim i As Integer
        Dim StatusCode As Integer
        Dim StatusMessage As String
        Dim StatusSeverity As String
        Dim items() As String
        Dim items1() As String

        ' Logged whatever intLogVerbosity is.
        Dim ln As String = "JobType Query Sub Entered - NOT using iteration " & pName & ", " & pListID & " Mod From=" & pFromModDateTime & " Mod to=" & pToModDateTime
        Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)

        Common.WhereAt = "JobTypeQuerySub"

        ' A missing session makes CreateMsgSetRequest raise, which goes to ErrHandler1.
        If QBOpened = False Then
            Call QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)

        If intLogVerbosity >= eLogVerbosity.Debug Then
            ln = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
            Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)
        End If

        RequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue
        RequestMsgSet.ClearRequests()

        JobTypeRq = RequestMsgSet.AppendJobTypeQueryRq()

        ' Initialize the paging feature:
        'Set the current page marker:  
        Dim StartPage As String = ""
        Dim EndPage As String = ""

        ReDim items(iteration + 20)
        ReDim items1(iteration + 20)

        ' If QB reject complaining about more than 500 returned, and the ListID only returns one item, it is likely  ore than 500 Default returned in 
        '..without this filter (and lack of raise of error). That is - this filter is needed, or we need to set or increase what is described thus:

        If pListID <> "" Or pName <> "" Then    ' If searching for one Item by ListID or Name
            ' ListID wins over name when both are given, and the active and date filters are then
            ' not sent.
            If pListID = "" Then
                QBAddVal(CObj(JobTypeRq).ORJobTypeQuery.FullNameList, pName, False)
            Else
                QBAddVal(CObj(JobTypeRq).ORJobTypeQuery.ListIDList, pListID, False)
            End If

        Else    ' Else we are looping thru by Mod Date - With modified last N days, we should never have > maxreturned (99% sure)
            ' Zero or below leaves ActiveStatus unset.
            If pActive > 0 Then
                JobTypeRq.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
            End If

            ' The default Date on either end means that end is unbounded.
            If pFromModDateTime <> #12:00:00 AM# Or pToModDateTime <> #12:00:00 AM# Then
                Dim HasTime As Boolean
                If pFromModDateTime <> #12:00:00 AM# Then
                    StrFr = pFromModDateTime
                    ' A midnight value converts without a time part, so it is sent as a date only.
                    HasTime = (InStr(StrFr, " "))
                    JobTypeRq.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, HasTime)
                End If
                If pToModDateTime <> #12:00:00 AM# Then
                    StrFr = pToModDateTime
                    HasTime = (InStr(StrFr, " "))
                    JobTypeRq.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, HasTime)
                End If
            End If

        End If

        ' Do the Request and get the response message set object
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' The single appended query's response is always at index 0.
        Response = ResponseMsgSet.ResponseList.GetAt(0)

        StatusCode = Response.StatusCode
        StatusMessage = Response.StatusMessage
        StatusSeverity = Response.StatusSeverity
        Msg = "JobType Query Status: Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
        JobTypeQuerySub = True
        JobTypeRetList = Response.Detail
        ' Status 1 means success with nothing to load.
        If StatusCode = 1 Then
            ' Curious, QB SDK processing differs depending on Query by Employee or Transaction vs Name or ID
            JobTypeQuerySub = True     ' So apparently it DOES return Status 1 when Zero items found
        Else
            ' Any code above 1 except 530 sets pOutReason to the code, a space and the message,
            ' then takes the error path.
            If StatusCode > 1 And StatusCode <> 530 Then        ' If StatusCode > 0 then an error occured and is reported in StatusMessage
                pOutReason = StatusCode & " " & StatusMessage
                JobTypeQuerySub = False
                Err.Raise(StatusCode, "JobTypeQuerySub", StatusMessage)
            End If
            If Not JobTypeRetList Is Nothing Then        ' This code execs when Status = 0
                If Not PopulateRALRIRENJobTypeData(JobTypeRetList, pJobTypeFromQBLO, pOutReason) Then
                    If pOutReason <> " " Then
                        Call fnDebug("Creating pJobTypeFromQBLO from JobTypeRetList failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                    End If
                    JobTypeQuerySub = False
                    ' Skips the end-of-query log line.
                    If RetB = eRetB.Canceled Then GoTo Err1
                Else
                    JobTypeQuerySub = True
                End If
            Else
                ' Must handle no items returned - Status = 0 - F JobType Initial data load with start date - no items returned
            End If
            Call fnDebug("JobType Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
        End If

' The count logged here is of the raw returned list, not of pJobTypeFromQBLO.
Err1:
        ' get count of JobTypeFromQBLO
        Dim lc As String
        If JobTypeRetList Is Nothing Then
            lc = " None "
        Else
            lc = " Count=" & JobTypeRetList.Count
        End If
        Call fnDebug("JobType Query Sub Exit " & lc, 5, False, True, False, False, False, False, 3000000)

        Exit Function

ErrHandler1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "JobType Query Sub  err=" & Ern & " " & Erd
        Call fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)

        If Not RequestMsgSet Is Nothing Then
            Call fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If

        ' Still Nothing when the failure happened before or inside DoRequests.
        If Not ResponseMsgSet Is Nothing Then
            Call fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        Resume Err1

    End Function
#End Region

#Region "customer types"

    ''' <summary>
    ''' Same flow and rules as ShipMethodQuerySub, loading customer types into
    ''' pCustomerTypeFromQBLO. Entry, end and exit are logged at every verbosity level.
    ''' </summary>
    Public Function CustomerTypeQuerySub(ByRef pCustomerTypeFromQBLO As List(Of ZaltaNex.RALRIREN.CustomerTypeFromQB), Optional ByRef pName As String = "", Optional ByRef pListID As String = "", Optional ByRef CustomerTypeCollection As Collection = Nothing, Optional ByVal pFromModDateTime As Date = #12:00:00 AM#, Optional ByVal pToModDateTime As Date = #12:00:00 AM#, Optional ByVal pActive As Interop.QBFC16.ENActiveStatus = Interop.QBFC16.ENActiveStatus.asAll, Optional ByRef pOutReason As String = "") As Boolean


        ' Paramaters are QuickBooks Display Name CustomerType name and Quickbooks ListID
        ' Output is a Collection of list records

        Dim iteration As Integer
        Dim StrFr As String = "", strTo As String = "", WhereAt As String = ""

        On Error GoTo ErrHandler1

        Dim RequestMsgSet As Interop.QBFC16.IMsgSetRequest
        Dim ResponseMsgSet As Interop.QBFC16.IMsgSetResponse
        Dim CustomerTypeRq As Interop.QBFC16.ICustomerTypeQuery
        Dim CustomerTypeRet As Interop.QBFC16.ICustomerTypeRet
        Dim CustomerTypeRetList As Interop.QBFC16.ICustomerTypeRetList

        Dim i As Integer
        Dim StatusCode As Integer
        Dim StatusMessage As String
        Dim StatusSeverity As String
        Dim items() As String
        Dim items1() As String

        ' Logged whatever intLogVerbosity is.
        Dim ln As String = "CustomerType Query Sub Entered - NOT using iteration " & pName & ", " & pListID & " Mod From=" & pFromModDateTime & " Mod to=" & pToModDateTime
        Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)

        Common.WhereAt = "CustomerTypeQuerySub"

        If QBOpened = False Then
            ' A missing session makes CreateMsgSetRequest raise, which goes to ErrHandler1.
            Call QBOpen(QBDCompanyFile, "", True, False, True, True, False, "")
        End If

        RequestMsgSet = QBSessionManager.CreateMsgSetRequest(QBCountry, qbMaj, qbMin)

        If intLogVerbosity >= eLogVerbosity.Debug Then
            ln = "QBCountry = " & QBCountry & ", qbMaj = " & qbMaj & ", qbMin = " & qbMin
            Call fnDebug(ln, 5, False, True, False, False, False, False, 3000000)
        End If

        RequestMsgSet.Attributes.OnError = Interop.QBFC16.ENRqOnError.roeContinue
        RequestMsgSet.ClearRequests()

        CustomerTypeRq = RequestMsgSet.AppendCustomerTypeQueryRq()

        ' Initialize the paging feature:
        'Set the current page marker:  
        Dim StartPage As String = ""
        Dim EndPage As String = ""

        ReDim items(iteration + 20)
        ReDim items1(iteration + 20)

        ' If QB reject complaining about more than 500 returned, and the ListID only returns one item, it is likely  ore than 500 Default returned in 
        '..without this filter (and lack of raise of error). That is - this filter is needed, or we need to set or increase what is described thus:

        If pListID <> "" Or pName <> "" Then    ' If searching for one Item by ListID or Name
            ' ListID wins over name when both are given, and the active and date filters are then
            ' not sent.
            If pListID = "" Then
                QBAddVal(CObj(CustomerTypeRq).ORCustomerTypeQuery.FullNameList, pName, False)
            Else
                QBAddVal(CObj(CustomerTypeRq).ORCustomerTypeQuery.ListIDList, pListID, False)
            End If

        Else    ' Else we are looping thru by Mod Date - With modified last N days, we should never have > maxreturned (99% sure)
            ' Zero or below leaves ActiveStatus unset.
            If pActive > 0 Then
                CustomerTypeRq.ORListQuery.ListFilter.ActiveStatus.SetValue(pActive)
            End If

            ' The default Date on either end means that end is unbounded.
            If pFromModDateTime <> #12:00:00 AM# Or pToModDateTime <> #12:00:00 AM# Then
                Dim HasTime As Boolean
                If pFromModDateTime <> #12:00:00 AM# Then
                    StrFr = pFromModDateTime
                    ' A midnight value converts without a time part, so it is sent as a date only.
                    HasTime = (InStr(StrFr, " "))
                    CustomerTypeRq.ORListQuery.ListFilter.FromModifiedDate.SetValue(pFromModDateTime, HasTime)
                End If
                If pToModDateTime <> #12:00:00 AM# Then
                    StrFr = pToModDateTime
                    HasTime = (InStr(StrFr, " "))
                    CustomerTypeRq.ORListQuery.ListFilter.ToModifiedDate.SetValue(pToModDateTime, HasTime)
                End If
            End If

        End If

        ' Do the Request and get the response message set object
        ResponseMsgSet = QBSessionManager.DoRequests(RequestMsgSet)

        ' The single appended query's response is always at index 0.
        Response = ResponseMsgSet.ResponseList.GetAt(0)

        StatusCode = Response.StatusCode
        StatusMessage = Response.StatusMessage
        StatusSeverity = Response.StatusSeverity
        Msg = "CustomerType Query Status: Code = " & StatusCode & ", Message = " & StatusMessage & ", Severity = " & StatusSeverity & vbCrLf
        CustomerTypeQuerySub = True
        CustomerTypeRetList = Response.Detail
        ' Status 1 means success with nothing to load.
        If StatusCode = 1 Then
            ' Curious, QB SDK processing differs depending on Query by Employee or Transaction vs Name or ID
            CustomerTypeQuerySub = True     ' So apparently it DOES return Status 1 when Zero items found
        Else
            ' Any code above 1 except 530 sets pOutReason to the code, a space and the message,
            ' then takes the error path.
            If StatusCode > 1 And StatusCode <> 530 Then        ' If StatusCode > 0 then an error occured and is reported in StatusMessage
                pOutReason = StatusCode & " " & StatusMessage
                CustomerTypeQuerySub = False
                Err.Raise(StatusCode, "CustomerTypeQuerySub", StatusMessage)
            End If
            If Not CustomerTypeRetList Is Nothing Then        ' This code execs when Status = 0
                If Not PopulateRALRIRENCustomerTypeData(CustomerTypeRetList, pCustomerTypeFromQBLO, pOutReason) Then
                    If pOutReason <> " " Then
                        Call fnDebug("Creating pCustomerTypeFromQBLO from CustomerTypeRetList failed " & pOutReason, 5, False, True, False, False, False, False, 3000000)
                    End If
                    CustomerTypeQuerySub = False
                    ' Skips the end-of-query log line.
                    If RetB = eRetB.Canceled Then GoTo Err1
                Else
                    CustomerTypeQuerySub = True
                End If
            Else
                ' Must handle no items returned - Status = 0 - F CustomerType Initial data load with start date - no items returned
            End If
            Call fnDebug("CustomerType Query Sub end sub", 5, False, True, False, False, False, False, 3000000)
        End If

' The count logged here is of the raw returned list, not of pCustomerTypeFromQBLO.
Err1:
        ' get count of CustomerTypeFromQBLO
        Dim lc As String
        If CustomerTypeRetList Is Nothing Then
            lc = " None "
        Else
            lc = " Count=" & CustomerTypeRetList.Count
        End If
        Call fnDebug("CustomerType Query Sub Exit " & lc, 5, False, True, False, False, False, False, 3000000)

        Exit Function

ErrHandler1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "CustomerType Query Sub  err=" & Ern & " " & Erd
        Call fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)

        If Not RequestMsgSet Is Nothing Then
            Call fnDebug(RequestMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("RequestMsgSet is nothing ", 5, False, True, False, False, False, False, 3000000)
        End If

        ' Still Nothing when the failure happened before or inside DoRequests.
        If Not ResponseMsgSet Is Nothing Then
            Call fnDebug(ResponseMsgSet.ToXMLString(), 5, False, True, False, False, False, False, 3000000)
        Else
            Call fnDebug("ResponseMsgSet is nothing", 5, False, True, False, False, False, False, 3000000)
        End If

        Resume Err1

    End Function
#End Region

End Module
End Namespace
