' Turns field objects into plain strings and decimals with fallbacks, and lays out address data
' into two fixed-size string arrays, one for bill-to and one for ship-to. The address methods pack
' non-empty street lines into the lowest slots and put note, city, state, postal code and country
' at fixed indexes 11 and 13 to 16. They also set the shared WhereAt and iAd values as they go.
Imports System.Reflection
Imports System.Web
Imports ZaltaNex.RALRIREN

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "Helper Routines Both Import and Export"

    ''' <summary>
    ''' GetValue is bound late on the Object. A pLength of 0 means no limit, and truncation counts
    ''' decoded characters, so "Main Street" with pLength 5 gives "Main ".
    ''' </summary>
    Public Function QBGetStringVal(pQBField As Object,
                          Optional pLength As Short = 0
                         ) As String
        Dim vQBVal As String = ""

        If pQBField IsNot Nothing Then
            ' Decoding twice also unwraps entities encoded twice, so "&amp;amp;" becomes "&amp;"
            ' and then "&". Quotes are replaced and the text trimmed before decoding.
            vQBVal = HttpUtility.HtmlDecode(HttpUtility.HtmlDecode(pQBField.GetValue.ToString.Replace("&quot;", """").Trim))

            If pLength > 0 And vQBVal.Length > pLength Then vQBVal = vQBVal.Substring(0, pLength)
        Else
            vQBVal = ""
        End If

        Return vQBVal
    End Function

    ''' <summary>
    ''' Gives zero when the field is Nothing or its value cannot be converted, so callers cannot
    ''' tell a real zero from a failure.
    ''' </summary>
    Public Function QBGetDecimalVal(pQBField As Object
                         ) As Decimal
        Dim vQBVal As Decimal

        If pQBField IsNot Nothing Then
            Try
                ' Convert.ToDecimal turns a null value into zero without throwing.
                vQBVal = Convert.ToDecimal(pQBField.GetValue)
            Catch ex As Exception
                vQBVal = Decimal.Zero
            End Try
        Else
            vQBVal = Decimal.Zero
        End If

        Return vQBVal
    End Function

    ''' <summary>
    ''' Fills only the bill-to array. The ship-to array is still reallocated, so it comes back with
    ''' all slots Nothing.
    ''' </summary>
    Public Function PrepCustomerAddressArrays(pMyRALRIRENEntity As RALRIREN.CustomerChangesFromSP,
                                             ByRef pBAddrAR() As String,
                                             ByRef pSAddrAR() As String
                                            ) As Boolean
        Dim vRtn As Boolean = True
        WhereAt = "PrepCustomerAddressArrays"
        Try
            ' ReDim gives indexes 0 to 20, all Nothing, and drops whatever the caller passed in.
            ReDim pBAddrAR(20)
            ReDim pSAddrAR(20)

            'Set up Address Arrays and shuffle
            Dim vAddr As String = ""
            ' iAd moves up only for non-empty lines, so the lines are compacted. For example,
            ' Address1 "A", Address2 "" and Address3 "C" give slot 0 "A", slot 1 "C", and slot 2
            ' stays Nothing.
            iAd = 0
            vAddr = pMyRALRIRENEntity.BillAddress1
            ' In VB, Nothing compares equal to "", so null lines are skipped too.
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = pMyRALRIRENEntity.BillAddress2
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = pMyRALRIRENEntity.BillAddress3
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            pBAddrAR(13) = pMyRALRIRENEntity.BillAddressCity
            pBAddrAR(14) = pMyRALRIRENEntity.BillAddressState
            pBAddrAR(15) = pMyRALRIRENEntity.BillAddressPostalCode
            pBAddrAR(16) = pMyRALRIRENEntity.BillAddressCountry
            pBAddrAR(11) = ""

        Catch ex As Exception
            ' On any exception the arrays may be left partly filled.
            vRtn = False
        End Try
        Return vRtn
    End Function

    ''' <summary>
    ''' Reads members by late binding, so any entity with these names works. A missing member
    ''' throws, is caught, and the function returns False.
    ''' </summary>
    Public Function PrepAddressArrays(pMyRALRIRENEntity As Object,
                                         ByRef pBAddrAR() As String,
                                         ByRef pSAddrAR() As String
                                        ) As Boolean
        Dim vRtn As Boolean = True
        WhereAt = "PrepAddressArrays"
        Try
            ReDim pBAddrAR(20)
            ReDim pSAddrAR(20)

            'Set up Address Arrays and shuffle
            Dim vAddr As String = ""
            iAd = 0
            ' CStr of Nothing stays Nothing, which the empty check below then skips.
            vAddr = CStr(pMyRALRIRENEntity.BillToAddr1)
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = CStr(pMyRALRIRENEntity.BillToAddr2)
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = CStr(pMyRALRIRENEntity.BillToAddr3)
            If vAddr <> "" Then
                pBAddrAR(iAd) = vAddr
                iAd += 1
            End If
            pBAddrAR(13) = CStr(pMyRALRIRENEntity.BillToCity)
            pBAddrAR(14) = CStr(pMyRALRIRENEntity.BillToState)
            pBAddrAR(15) = CStr(pMyRALRIRENEntity.BillToPostalCode)
            pBAddrAR(16) = CStr(pMyRALRIRENEntity.BillToCountry)
            pBAddrAR(11) = CStr(pMyRALRIRENEntity.BillToNote)

            ' iAd is reset so ship-to lines also start at slot 0.
            iAd = 0
            vAddr = CStr(pMyRALRIRENEntity.ShipToAddr1)
            If vAddr <> "" Then
                pSAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = CStr(pMyRALRIRENEntity.ShipToAddr2)
            If vAddr <> "" Then
                pSAddrAR(iAd) = vAddr
                iAd += 1
            End If
            vAddr = CStr(pMyRALRIRENEntity.ShipToAddr3)
            If vAddr <> "" Then
                pSAddrAR(iAd) = vAddr
                iAd += 1
            End If
            pSAddrAR(13) = CStr(pMyRALRIRENEntity.ShipToCity)
            pSAddrAR(14) = CStr(pMyRALRIRENEntity.ShipToState)
            pSAddrAR(15) = CStr(pMyRALRIRENEntity.ShipToPostalCode)
            pSAddrAR(16) = CStr(pMyRALRIRENEntity.ShipToCountry)
            pSAddrAR(11) = CStr(pMyRALRIRENEntity.ShipToNote)

        Catch ex As Exception
            vRtn = False
        End Try
        Return vRtn
    End Function

#End Region


End Module
End Namespace
