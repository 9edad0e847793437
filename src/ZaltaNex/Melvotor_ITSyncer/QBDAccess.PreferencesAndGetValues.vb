Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Strings
Imports Interop.QBFC16
Imports System.Reflection
Imports System.Windows.Forms

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess
    ''' <summary>
    ''' Both codes are resumed past in the GetQBPreferences handler instead of being reported.
    ''' </summary>

    ''' <summary>
    ''' Compared with QBCountry to choose the non-US tax code fallback.
    ''' </summary>

#Region "Commonly used data that is worth loading"

#Region "Flags for Various Actions "
#End Region '-----------------------------------------------------
#End Region ' ------------------------------------------------------------------------commonly Used data that worth being Loaded

#Region " TAX Related stuff"
#End Region '-------------------------------------------- Any TAX please

#Region " Custom Field stuff"

#End Region ' ------------------------------------- Custom Field Stuff

#Region "Control QuickBooks"
#End Region '----------------------------------------------- Control quickbooks


#Region "QBGetPreferences"
    Function GetQBPreferences(Optional ByRef pOutReason As String = "") As Boolean
        'V14 12/7/2011
        ' Get the Preferneces and dig it out.
        'This gets called from SQLO even when doing QBOE

        On Error GoTo ErrExit
        'String of Preferences
        Dim Spref As String = ""
        Dim Qbc As String = ""
        Dim errNo As Int32 = 0
        Dim MCon As String = ""
        fnDebug("Get QB Preferences Entered ", 2, False, True, False, False, False, False, 3000000)
        pOutReason = ""
        ' Reset before the QBOE exit, so that exit and any call that never reaches the access
        ' rights leave credit card access denied.
        bCanDoCC = False        'Start off denying any credit card rights - will get set to True soon if appropriate

        RequestMsgSetP.ClearRequests()

        ' Something got bumped up the chain, is truly in QB simple 
        If DoingQBOE Then Exit Function
        '29 Oct 2014
        RequestMsgSetP.Attributes.OnError = ENRqOnError.roeContinue

        'Flag as   roeContinue (can give this method an optional parameter to try to stop - not available yet!)
        RequestMsgSetP.AppendPreferencesQueryRq()

        ResponseMsgSetP = QBSessionManager.DoRequests(RequestMsgSetP)
        WhereAt = "GQBref, After Do "
        Dim qbResponseList As IResponseList = ResponseMsgSetP.ResponseList
        Response = qbResponseList.GetAt(0)

        ' PaySalesTax doubles as a progress marker. -33 means no usable preferences response, -11
        ' means preferences came back, -111 means no sales tax preferences, and -22 means they are
        ' present. A real value replaces -22 only if the read further down succeeds.
        PaySalesTax = -33
        PreferencesRet = Nothing
        errNo = 0
        If Response.StatusCode = 0 Then
            WhereAt = "GQBref, Status 0 "
            If Not Response.Detail Is Nothing Then
                Dim responseType As Int16 = Response.Type.GetValue()
                If responseType = 1106 Then
                    'Yes it is token the thing apart
                    PreferencesRet = CType(Response.Detail, IPreferencesRet)
                    PaySalesTax = -11
                    On Error Resume Next        'In case is not supported by early versions of qb
                    ' The error from this probe is kept in errNo before the handler is restored.
                    ' On failure CurrencyHomeName is left unchanged.
                    If Not PreferencesRet.MultiCurrencyPreferences Is Nothing Then       'Who knows if Null satisfies this line so test 1st
                        errNo = Err.Number
                        Erd = Err.Description
                        On Error GoTo ErrExit
                        If errNo = 0 Then
                            ' The home currency name is set only when multi-currency is on.
                            ' Otherwise it keeps its previous value.
                            If PreferencesRet.MultiCurrencyPreferences.IsMultiCurrencyOn.GetValue Then    'Make this a the localisation line!
                                QBGetValFN(PreferencesRet.MultiCurrencyPreferences.HomeCurrencyRef, CurrencyHomeName)
                            End If
                        End If
                    End If
                    WhereAt = "GQBref, B4 sales tax. "

                    On Error Resume Next        'In case is not supported by early versions of qb
                    ' V is read only to see whether SalesTaxPreferences raises. The errNo from
                    ' here chooses the branch below.
                    V = PreferencesRet.SalesTaxPreferences
                    errNo = Err.Number
                    Erd = Err.Description
                    On Error GoTo ErrExit

                    If PreferencesRet IsNot Nothing AndAlso PreferencesRet.CurrentAppAccessRights IsNot Nothing Then
                        QBGetVal(PreferencesRet.CurrentAppAccessRights.IsPersonalDataAccessAllowed, bCanDoCC)
                        fnDebug("Get QB Preferences -  Can do=" & CStr(bCanDoCC), 5, False, True, False, False, False, False, 3000000)
                    Else
                        MCon = ""
                        If PreferencesRet Is Nothing Then
                            MCon = " Ret is nothing "
                        End If
                        fnDebug("Get QB Preferences -  Current App Access rights is nothing " & MCon, 5, False, True, False, False, False, False, 3000000)
                    End If
                    IsNotUsingCustomerTaxCode = False
                    IsNotUsingVendorTaxCode = False
                    IsNotUsingAmountsIncludeTax = False
                    If errNo <> 0 OrElse PreferencesRet Is Nothing OrElse PreferencesRet.SalesTaxPreferences Is Nothing Then
                        WhereAt = "GQBref, after sales tax. Not 0 MyErn=" & errNo & " " & Erd
                        PaySalesTax = -111
                        ' When sales tax preferences are unavailable, non-US files fall back to
                        ' the codes E and S. US files keep the codes they held before.
                        If QBCountry <> US Then
                            DefaultNonTaxableSalesTaxCode = "E"
                            DefaultTaxableSalesTaxCode = "S"
                        End If

                        fnDebug("Get QB Preferences - no tax " & DefaultNonTaxableSalesTaxCode & " " & DefaultTaxableSalesTaxCode, 5, False, True, False, False, False, False, 3000000)
                    Else
                        WhereAt = "GQBref, after sales tax 123. MyErn=0"
                        If PreferencesRet.SalesTaxPreferences IsNot Nothing Then
                            WhereAt = "GQBref, after Ap Rights. "
                            PaySalesTax = -22
                            WhereAt = "GQBref, after Ap Rights. 22222 "

                            'Trying for fallback if the Customer or vendor or of Sales tax code is blanks
                            DefaultItemSalesTax = ""
                            DefaultNonTaxableSalesTaxCode = ""
                            DefaultTaxableSalesTaxCode = ""

                            On Error Resume Next        'In case is not supported by early versions of qb
                            ' Each read stands alone. If DefaultItemSalesTaxRef is absent, the two
                            ' code names and the type are still read.
                            PaySalesTax = PreferencesRet.SalesTaxPreferences.PaySalesTax.GetValue
                            DefaultItemSalesTax = PreferencesRet.SalesTaxPreferences.DefaultItemSalesTaxRef.FullName.GetValue
                            DefaultNonTaxableSalesTaxCode = PreferencesRet.SalesTaxPreferences.DefaultNonTaxableSalesTaxCodeRef.FullName.GetValue
                            DefaultTaxableSalesTaxCode = PreferencesRet.SalesTaxPreferences.DefaultTaxableSalesTaxCodeRef.FullName.GetValue
                            ' HowPaySalesTax is not cleared beforehand, so a failed read keeps the
                            ' previous value.
                            HowPaySalesTax = CType(PreferencesRet.SalesTaxPreferences.PaySalesTax.GetValue, ENPaySalesTax)
                            On Error GoTo ErrExit       'Return the error level
                            WhereAt = "GQBref, done"
                        End If
                    End If
                End If
            End If
        End If

        ' The result is True only when this line is reached. The QBOE exit and any reported error
        ' return False. pOutReason always comes back empty.
        GetQBPreferences = True
        GoTo ExitCode1
ErrExit:

        errNo = Err.Number
        Erd = Err.Description
        Msg = "Get QB Preferences Err=" & errNo & " " & Erd
        ' In testing, Stop breaks into the debugger and Resume re-runs the statement that failed.
        If MyTesting Then
            Stop
            Resume
        End If
        ' Resume Next carries on after the failing statement, so an unsupported field on an older
        ' file leaves its target as it was instead of ending the read.
        If errNo = qbErrFldNotSupported Or errNo = qbErrNotInVer Then Resume Next   'Will handle these errors down the track.
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & vbTab & vbTab & Msg, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
        Resume ExitCode1
ExitCode1:
        fnDebug("Get QB Preferences Exit " & CStr(GetQBPreferences) & " " & pOutReason & " Can do CC=" & bCanDoCC, 5, False, True, False, False, False, False, 3000000)

    End Function
#End Region  '---------------------------------QBGetPreferences

#Region "QBGetDataExts"
    ' Data Extensions needs both request and response set
    Public Sub GetDataExtentions(ByRef ResponseMsgSet As IMsgSetResponse)
        On Error GoTo ErrExit1
        Dim ixm1 As Int16
        Dim ifetchTest As Int16
        Dim ResponseList As IResponseList
        Dim Response As IResponse
        Dim DataExtDefRetList As IDataExtDefRetList
        Dim DataExtDefRet As IDataExtDefRet
        Dim j As Int16
        Dim ixm1b As Int16
        Dim ELine As String
        Dim cliCount As Int16
        Dim responseDataType As ENResponseType
        Dim responseObject As ENObjectType
        Dim ObjectType As IENAssignToObjectList
        Dim cli As String
        fnDebug("Get Data Extentions Entered ", 2, False, True, False, False, False, False, 3000000)
        ' With no response or an empty list nothing is loaded and the arrays keep their old
        ' contents.
        If ResponseMsgSet Is Nothing Then GoTo ExitCode
        If ResponseMsgSet.ResponseList Is Nothing Then GoTo ExitCode
        If ResponseMsgSet.ResponseList.Count <= 0 Then GoTo ExitCode
        fnDebug("Get Data Extentions Continue ", 2, False, True, False, False, False, False, 3000000)
        ResponseList = ResponseMsgSet.ResponseList
        Response = ResponseList.GetAt(0)
        ' Use the response code to check for errors
        If Response IsNot Nothing Then
            ' The status is compared with strings, which VB converts to numbers. Status 1 and any
            ' other early exit leave the arrays and counters as the previous call left them.
            If Response.StatusCode <> "0" Then       'Not = To Zero is Error Status != 0 is an error Status!!  Except 1 which is ok
                If DoingQBOE And Response.StatusCode = 1030 Then Exit Sub     'Is a 100% correct response
                If Response.StatusCode = "1" Then
                    'This is the NO data Exts found status
                Else
                    MyMsgBox("FillDataExts unexpexcted Error - " & Response.StatusMessage, MsgBoxStyle.OkOnly, "")
                End If
                GoTo ExitCode
            End If
        End If
        If Response Is Nothing Then GoTo ExitCode
        If Response.Type Is Nothing Or Response.Detail Is Nothing Then GoTo ExitCode
        If Response.Detail.Type Is Nothing Then GoTo ExitCode

        responseDataType = Response.Type.GetValue()
        responseObject = Response.Detail.Type.GetValue()
        If responseDataType = ENResponseType.rtDataExtDefQueryRs And responseObject = ENObjectType.otDataExtDefRetList Then
            DataExtDefRetList = Response.Detail

        Else
            GoTo ExitCode
            'Array not loaded will rock out on the fetch so fall out now.
        End If

        cliCount = CShort(DataExtDefRetList.Count)
        ' The counters restart at zero. After the loop, CFndx holds the number of named fields,
        ' cf4Indx the item fields and cf4Cndx the customer fields.
        CFndx = 0
        cf4Indx = 0             'Index being used.  Fewers Items
        cf4Cndx = 0
        ixm1 = cliCount
        fnDebug("Get Data Extensions Count=" & cliCount, 2, False, True, False, False, False, False, 3000000)
        ' ReDim sets the upper bound to the count, so each array has one more slot than there are
        ' definitions. For 3 definitions the indices run 0 to 3. Without Preserve, every
        ' successful query clears what the last call loaded.
        ReDim CustFldAR(ixm1)
        ReDim CustFldUserAR(ixm1)
        ReDim CustFldFormatAR(ixm1)
        ReDim CustFldTypeAR(ixm1)
        ReDim CustFldListRequiredAR(ixm1)
        ReDim CustFldTxnRequiredAR(ixm1)
        ReDim CustFld4ItemsAR(ixm1)
        ReDim CustFld4ItemsFormatAR(ixm1)
        ReDim CustFld4ItemsTypeAR(ixm1)
        ReDim CustFld4ItemsListRequiredAR(ixm1)
        ReDim CustFld4ItemsTxnRequiredAR(ixm1)
        ReDim CustFld4CustAR(ixm1)
        ReDim CustFld4CustFormatAR(ixm1)
        ReDim CustFld4CustTypeAR(ixm1)
        ReDim CustFld4CustListRequiredAR(ixm1)
        ReDim CustFld4CustTxnRequiredAR(ixm1)
        For ifetchTest = 0 To cliCount - 1

            DataExtDefRet = DataExtDefRetList.GetAt(ifetchTest)
            If DataExtDefRet IsNot Nothing Then
                ELine = ""
                If DataExtDefRet.DataExtName IsNot Nothing Then
                    CustFldAR(CFndx) = DataExtDefRet.DataExtName.GetValue
                    CFndx += 1
                End If
                QBGetVal(DataExtDefRet.DataExtFormatString, CustFldFormatAR(CFndx - 1))
                QBGetVal(DataExtDefRet.DataExtType, CustFldTypeAR(CFndx - 1))


                If DataExtDefRet.DataExtType IsNot Nothing Then ELine &= "  |  " & DataExtDefRet.DataExtType.GetAsString() & "  |  "
                'FYI Class Ret code has a nice structure for asking about this !!
                ObjectType = DataExtDefRet.AssignToObjectList
                ' Cleared before the concatenation, so a field with no assigned objects matches
                ' neither list.
                CustFldUserAR(CFndx - 1) = ""
                If ObjectType IsNot Nothing Then
                    ixm1b = ObjectType.Count
                    ' Such as Item, Non item object, Cust, Inventiory etc
                    For j = 0 To ixm1b - 1
                        cli = ObjectType.GetAtAsString(j)
                        fnDebug("Get Data Extensions " & j & " of " & ixm1b & " " & cli & " " & CustFldAR(CFndx - 1), 2, False, True, False, False, False, False, 3000000)
                        If j > 0 Then
                            ' IDs are joined with no separator, so the string always starts with
                            ' the first assigned object type, such as "Item" followed by
                            ' "Customer".
                            CustFldUserAR(CFndx - 1) &= cli   'Just concatonate the ID's together for now
                        Else
                            CustFldUserAR(CFndx - 1) = cli
                        End If
                    Next
                    '1 only is Item as is Non Item - will have to double up!.
                    If Left$(CustFldUserAR(CFndx - 1), 4) = "Item" Then
                        CustFld4ItemsAR(cf4Indx) = CustFldAR(CFndx - 1)
                        CustFld4ItemsFormatAR(cf4Indx) = CustFldFormatAR(CFndx - 1)
                        CustFld4ItemsTypeAR(cf4Indx) = CustFldTypeAR(CFndx - 1)

                        cf4Indx += 1
                    ElseIf Left$(CustFldUserAR(CFndx - 1), 4) = "Cust" Then         'Cust or Customer
                        CustFld4CustAR(cf4Cndx) = CustFldAR(CFndx - 1)
                        CustFld4CustFormatAR(cf4Cndx) = CustFldFormatAR(CFndx - 1)
                        CustFld4CustTypeAR(cf4Cndx) = CustFldTypeAR(CFndx - 1)

                        cf4Cndx += 1
                    End If
                End If
            End If
        Next


ExitCode:
        fnDebug("Get Data Extentions Exit ", 2, False, True, False, False, False, False, 3000000)
        Exit Sub
ErrExit1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Get Data Extentions Err=" & Ern & " " & Erd
        If MyTesting Then
            Stop
            Resume
        End If
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & vbTab & vbTab & vbTab & Msg, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
    End Sub
#End Region '-------------------------------------------------------------QBGetDataExts

#Region "QBGet Vals & ID"

    '**Use At your own risk, the ListID can dissapear!! ******************************************
    Public Sub QBGetValFN(ByVal pObj As Object, ByRef pDat As Object, Optional ByVal pDoSpec As Boolean = False _
                        , Optional ByVal pUCase As Boolean = False)

        pDat = ""
        On Error Resume Next        'This may happen, not all areas have anything to extract from QB
        ' The member access is late-bound. Any failure under Resume Next leaves pDat as "".
        If pObj IsNot Nothing AndAlso pObj.fullname IsNot Nothing Then
            QBGetVal(pObj.FullName, pDat, False, pDoSpec, pUCase)
        End If


    End Sub
    Public Sub QBGetValID(ByVal pObj As Object, ByRef pDat As String)

        pDat = ""
        On Error Resume Next        'This may happen, not all areas have anything to extract from QB
        If pObj IsNot Nothing Then
            'Note LIstID does not support GetAsString
            QBGetVal(pObj.ListID, pDat)
        End If
    End Sub
    '**Use At your own risk, the ListID can dissapear!! ******************************************
    Public Sub QBGetValListID(ByVal pObj As Object, ByRef pDat As String)
        pDat = ""
        If pObj IsNot Nothing Then
            On Error Resume Next        'This may happen, not all areas have anything to extract from QB
            'Note LIstID does not support GetAsString
            If pObj.ListID IsNot Nothing Then
                ' With Resume Next, a failing ListID access in the If condition still enters the
                ' body, so Err.Number is checked before the value is read.
                If Err.Number = 0 Then
                    pDat = pObj.ListID.getvalue
                End If
            End If
        End If
    End Sub
    Public Sub QBGetVal(ByVal pObj As Object, ByRef pDat As Object, Optional ByVal pAsString As Boolean = False _
                        , Optional ByVal pDoSpec As Boolean = False _
                        , Optional ByVal pUCase As Boolean = False _
                        , Optional ByVal pDoVal As Boolean = False)
        'Return a Value Back so you do not need to know is a val is supported whwther GetAs String applies and does it have a underlyng Value.
        'OVERRIDE IS IF TRYING TO FIX UP IS SUPPLIED by aString

        'Asuming Get as String Produces a Default Output
        On Error GoTo ErrExit

        ' The type of the caller's variable picks the mode. Numeric types get 0 as the default and
        ' a numeric result. Anything else gets "" and the raw value.
        If pDoVal OrElse VarType(pDat) = VariantType.Decimal OrElse VarType(pDat) = VariantType.Single OrElse VarType(pDat) = VariantType.Long OrElse VarType(pDat) = VariantType.Integer OrElse VarType(pDat) = VariantType.Short OrElse VarType(pDat) = VariantType.Double Then
            pDoVal = True
            pDat = 0
        Else
            pDat = ""
        End If
        Dim ok As Boolean
        On Error Resume Next        'This may happen, not all areas have anything to extract from QB
        ' isset is probed late-bound. An object without it raises 438, which counts as set so that
        ' getValue is still tried.
        ok = pObj.isset       'Some Things Like PriceLevelRef Do not have a getvalue (ok for price level list id)
        Ern = Err.Number
        Erd = Err.Description
        On Error GoTo ErrExit
        If Ern = qbErrFldNotSupported Then ok = True    'Will Just make it null, translating to a blank.
        ' When the field is not set, pDat keeps the default assigned above.
        If (pObj IsNot Nothing AndAlso ok) Then
            If pAsString Then
                pDat = pObj.GetAsString
            Else
                'Use Default .Get Value if Possible
                If ok Then pDat = pObj.getValue
            End If
        End If

        ' Upper-casing applies to string results only.
        If pUCase AndAlso pDoVal = False Then pDat = UCase(pDat)
        ' Val parses the leading number, so "12.5" gives 12.5 and "" gives 0.
        If pDoVal Then pDat = Val(pDat)
        Exit Sub
ErrExit:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "QB Get Val Err=" & Ern & " " & Erd
        If MyTesting Then
            Stop
            Resume
        End If
        fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)
        ' The same error number is raised again, so the caller's own handler decides.
        ' GetQBPreferences resumes past 438 and qbErrNotInVer.
        Err.Raise(Ern, Msg)
    End Sub
#End Region '-------------------------------------------------------------------------QBGet Vals etc

End Module
End Namespace
