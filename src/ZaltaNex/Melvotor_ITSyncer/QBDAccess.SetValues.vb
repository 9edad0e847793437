' Helpers that write values into QuickBooks SDK request field objects through late binding,
' trimming text to the field's maximum length first. The shared flags DoingQBOE and QBCountry pick
' the QuickBooks edition used for each length lookup. Errors are recorded in the shared Ern, Erd
' and Msg, then reported through DoErrorsNoReturn. When MyTesting is set, errors break into the
' debugger. DoSalesAddr sends each address array entry through QBSetVal, so all of its length
' checks and error handling apply per field.
Imports DataAccess
Imports Interop.QBFC16
Imports QBData

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


    ''' <summary>
    ''' Returns True when pDat was skipped as Nothing or blank, and True after a successful set. On
    ''' an error that is not stopped by MyTesting, it returns False, because DNull is only set after
    ''' the setter call.
    ''' </summary>
    Public Function QBSetVal(ByVal pObj As Object, ByVal pDat As Object,
                             Optional ByVal pBlanksOK As Boolean = False, Optional ByVal pAsString As Boolean = False,
                             Optional ByVal pFormatAmt As Boolean = False, Optional ByVal pCheckLen As Boolean = True) As Boolean
        Dim Ln As Integer
        Dim ql As Interop.QBFC16.IQBStringType
        Dim TestVal As String = ""
        Dim DNull As Boolean
        Dim S2 As String
        Dim Typ As VariantType
        Dim DoVal As String
        Dim DTyp As String = ""
        Dim DT2 As String = ""

        ' Resume Next is used so that a value with no string form still reaches the checks below.
        ' DT2 and the type text are kept only for the Err1 and Err2 messages.
        On Error Resume Next
        DT2 = CStr(pDat)
        S2 = VarType(pDat).ToString
        Typ = VarType(pDat)
        On Error GoTo Err1
Redo:
        If IsNothing(pDat) Then
            DNull = True
        ElseIf Len(pDat) = 0 AndAlso Not pBlanksOK Then
            DNull = True
        Else
            TestVal = CStr(pDat)

            ' DoingQBOE takes priority over the country. AU, NZ and SN map to the AU edition, and
            ' any other country keeps the US default here.
            Dim qev As Interop.QBFC16.ENQuickBooksEdition = Interop.QBFC16.ENQuickBooksEdition.qbeUS
            If DoingQBOE Then
                qev = Interop.QBFC16.ENQuickBooksEdition.qbeOE
            ElseIf QBCountry = US Then
            ElseIf QBCountry = CA Then
                qev = Interop.QBFC16.ENQuickBooksEdition.qbeCA
            ElseIf QBCountry = UK Then
                qev = Interop.QBFC16.ENQuickBooksEdition.qbeUK
            ElseIf QBCountry = AU OrElse QBCountry = NZ OrElse QBCountry = SN Then
                qev = Interop.QBFC16.ENQuickBooksEdition.qbeAU
            End If
            Ln = 0
            If pCheckLen Then
                On Error Resume Next
                ' Resume Next is still in effect, so a failed edition lookup leaves Ln at 0. The
                ' plain GetMaxLength probe is then tried. If that also fails, Ln becomes -3, which
                ' turns off truncation.
                Ln = pObj.GetMaxLengthByEdition(qev)
                If Not Ln > 0 Then
                    Err.Clear()
                    Ln = pObj.GetMaxLength
                    Ern = Err.Number
                    Erd = Err.Description
                    If Ern <> 0 Then
                        Ln = -3
                    End If
                End If
            End If
            ' Example: with Ln = 41 and a 50-character value, only the first 41 characters are
            ' kept. Ln of 0 or -3 skips this step.
            If Ln > 0 AndAlso Len(pDat) > Ln Then
                Msg = "Length Exceeded Maximum - truncating " & pDat
                fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)
                pDat = Left(pDat, Ln)
            End If
            DoVal = pDat
            ' Example: "12.5" becomes "12.50", and non-numeric text becomes "0.00". The formatted
            ' text is used only on the SetAsString path. setValue receives the truncated raw pDat.
            If pFormatAmt Then DoVal = Format(Val(pDat), "0.00")
            ' From here on, a rejected value goes to Err2. Before this line, the Resume Next from
            ' the length probe is still active.
            On Error GoTo Err2
            If pAsString Then
                pObj.SetAsString(DoVal)
            Else
                pObj.setValue(pDat)
            End If
            Ln = Ln
            DNull = True
        End If

Lx1:
        Return DNull

' This handler reports a value the field would not accept. Outside MyTesting, the user dialog runs
' and the function returns False through Lx1.
Err2:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "Error - data (" & pDat & ") is not acceptable to QuickBooks, rec=" & InCntWorkingOn & vbNewLine & Ern & " " & Erd & " type=" & DTyp & " vartype=" & S2 & " " & CStr(Typ)
        fnDebug(Msg, 5, False, True, False, False, False, False, 3000000)
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & InCntWorkingOn & vbTab & Msg, "Hit YES to continue, NO to terminate, Cancel to STOP process", 3, 7, False, False, True, 1, True, Nothing)
        If MyTesting Then
            Stop
            Return False
            Resume
        End If
        Resume Lx1

' This handler catches failures in the null, blank or string checks before any length probing is
' done.
Err1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "QB Set Val err=" & Ern & " " & Erd & " data=" & DT2 & " amt format=" & CStr(pFormatAmt) & " type=" & DTyp
        If MyTesting Then
            Stop
            Return False
            Resume
        End If
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & InCntWorkingOn & vbTab & Msg, "Hit YES to continue, NO to terminate, Cancel to STOP process", 3, 7, False, False, True, 1, True, Nothing)
        Resume Lx1
    End Function
    ''' <summary>
    ''' Writes pDat into the FullName sub-field of pObj and silently ignores an empty string.
    ''' Countries other than US, CA and UK use the AU edition.
    ''' </summary>
    Public Sub QBSetValFN(ByVal pObj As Object, ByVal pDat As String)
        Dim Ln As Integer
        If Len(pDat) = 0 Then Exit Sub
        Dim qev As Interop.QBFC16.ENQuickBooksEdition = Interop.QBFC16.ENQuickBooksEdition.qbeUS
        If DoingQBOE Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeOE
        ElseIf QBCountry = US Then
        ElseIf QBCountry = CA Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeCA
        ElseIf QBCountry = UK Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeUK
        Else
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeAU
        End If
        On Error Resume Next
        ' Unlike QBSetVal, the fallback to GetMaxLength happens only when this call raises an
        ' error, not when it returns 0.
        Ln = pObj.GetMaxLengthByEdition(qev)
        Ern = Err.Number
        Erd = Err.Description
        If Ern <> 0 Then
            Err.Clear()
            Ln = pObj.GetMaxLength
            Ern = Err.Number
            Erd = Err.Description
            If Ern <> 0 Then
                Ln = -3
            End If
        End If
        On Error GoTo Err_QBAD
        ' Truncation happens only for a positive maximum. The warning log records both the
        ' original text and its length.
        If Len(pDat) > Val(Ln) AndAlso Val(Ln) > 0 Then
            V = pDat
            pDat = Left(pDat, Ln)
            WriteLog("WARNING" & vbTab & InCntWorkingOn & vbTab & V & vbTab &
                    "Truncating data=" & pDat & " max len=" & Ln & " len was=" & Len(V) & " New value=" & pDat, False, "", "", "", "", "", "", "Added")
        End If
        pObj.FullName.setValue(pDat)
        Exit Sub

Err_QBAD:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "QB Add Val FN Err=" & Ern & " " & Erd & " Data=" & pDat
        If Ern = QBErrQBOENotInVer Then
            Msg = "Invalid Trans string " & pDat & NL & Msg
        End If
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & vbTab & vbTab & Msg, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
Lx1:

    End Sub

    ''' <summary>
    ''' Adds pDat with the object's Add or AddAsString method and skips an empty value. pAsString is
    ''' an Object and is read as a Boolean.
    ''' </summary>
    Public Sub QBAddVal(ByRef pObj As Object, ByRef pDat As Object,
                        Optional ByRef pAsString As Object = False)
        If Len(pDat) = 0 Then Exit Sub
        On Error GoTo Err_QBAD
        If pAsString Then pObj.AddAsString(pDat) Else pObj.Add(pDat)
        Exit Sub

Err_QBAD:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "QB Add Val Err=" & Ern & " " & Erd
        If Ern = QBErrQBOENotInVer Then
            Msg = "Invalid Trans string " & pDat & NL & Msg
        End If
        DoErrorsNoReturn(Msg, "ERROR" & vbTab & vbTab & vbTab & Msg, "Hit YES to continue, NO to terminate", 4, 7, False, False, True, 1, True, Nothing)
    End Sub

    ''' <summary>
    ''' Returns the field's maximum length for the current edition, falling back to GetMaxLength.
    ''' </summary>
    Public Function QBGetMaxLen(ByRef pObj As Object) As Short
        Dim Ln As Short
        Dim qev As Interop.QBFC16.ENQuickBooksEdition = Interop.QBFC16.ENQuickBooksEdition.qbeUS
        If DoingQBOE Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeOE
        ElseIf QBCountry = US Then
        ElseIf QBCountry = CA Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeCA
        ElseIf QBCountry = UK Then
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeUK
        Else
            qev = Interop.QBFC16.ENQuickBooksEdition.qbeAU
        End If
        On Error Resume Next
        Ln = pObj.GetMaxLengthByEdition(qev)
        Ern = Err.Number
        Erd = Err.Description
        If Ern <> 0 Then
            Ln = pObj.GetMaxLength
            Ern = Err.Number
            Erd = Err.Description
            ' When both probes fail, the -3 goes to Ern, not Ln, and Ln is returned unchanged.
            If Ern <> 0 Then Ern = -3
        End If
        Return Ln

    End Function
    ''' <summary>
    ''' Each address array needs at least 17 entries. Indexes 0 to 3 are the address lines, and 13
    ''' to 16 are city, state, postal code and country. Indexes 4 to 12 are not read.
    ''' </summary>
    Public Function DoSalesAddr(ByRef pObj As Object,
                                Optional ByRef pBAddrAR() As String = Nothing, Optional ByRef pSAddrAR() As String = Nothing) As Object
        Dim I As Integer = 0
        Dim OrdNum As Integer = 0
        Dim Items As Integer = 0
        Dim Lines As Integer = 0
        Dim PayM As Integer = 0

        WhereAt = "DoSalesAddr"
        On Error GoTo Err1

        If Not IsNothing(pBAddrAR) Then
            QBSetVal(pObj.BillAddress.Addr1, pBAddrAR(0), , , , True)
            QBSetVal(pObj.BillAddress.Addr2, pBAddrAR(1), , , , True)
            QBSetVal(pObj.BillAddress.Addr3, pBAddrAR(2), , , , True)
            QBSetVal(pObj.BillAddress.Addr4, pBAddrAR(3), , , , True)
            QBSetVal(pObj.BillAddress.City, pBAddrAR(13), , , , True)
            QBSetVal(pObj.BillAddress.State, pBAddrAR(14), , , , True)
            QBSetVal(pObj.BillAddress.PostalCode, pBAddrAR(15), , , , True)
            QBSetVal(pObj.BillAddress.Country, pBAddrAR(16), , , , True)
        End If

        If Not IsNothing(pSAddrAR) Then
            QBSetVal(pObj.ShipAddress.Addr1, pSAddrAR(0), , , , True)
            QBSetVal(pObj.ShipAddress.Addr2, pSAddrAR(1), , , , True)
            QBSetVal(pObj.ShipAddress.Addr3, pSAddrAR(2), , , , True)
            QBSetVal(pObj.ShipAddress.Addr4, pSAddrAR(3), , , , True)
            QBSetVal(pObj.ShipAddress.City, pSAddrAR(13), , , , True)
            QBSetVal(pObj.ShipAddress.State, pSAddrAR(14), , , , True)
            QBSetVal(pObj.ShipAddress.PostalCode, pSAddrAR(15), , , , True)
            QBSetVal(pObj.ShipAddress.Country, pSAddrAR(16), , , , True)
        End If
        ' The result is True only when every call completed. After an error, Resume Lx1 leaves the
        ' Object result at Nothing.
        DoSalesAddr = True

Lx1:
        Exit Function

Err1:
        Ern = Err.Number
        Erd = Err.Description
        Msg = "DoSalesAddr sub Err=" & Ern & " " & Erd
        Resume Lx1
    End Function


End Module
End Namespace
