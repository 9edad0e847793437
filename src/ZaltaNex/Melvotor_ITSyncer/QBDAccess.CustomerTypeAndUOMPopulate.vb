' Converts QBFC customer-type and unit-of-measure-set query results into RALRIREN record lists
' supplied by the caller. Each populate function walks its ret list in order. It copies fields
' into new records stamped with the module's MyCompanyId, HTML-decodes text twice, and appends to
' the caller's ByRef lists, so records pile onto whatever those lists already hold. Between
' records it pumps the Windows message loop and checks the module's bStop flag, setting RetB and
' returning early on cancel. Both functions report through a Boolean result plus pOutReason, and
' both log an exit line from their Finally block on every path.
Option Strict Off
Option Explicit On

Imports Interop.QBFC16
Imports System.Collections.Generic

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess

#Region "INFO"

    ''' <summary>
    ''' Tag written at the start of the tab-indented lines these functions send to WriteLog.
    ''' </summary>
    Private Const INFO As String = "INFO"

#End Region

    ''' <summary>
    ''' Returns True with pOutReason "no CustomerTypes" for a null or empty list, True with
    ''' pOutReason emptied after every record is copied, and False with a message on cancel or
    ''' exception. pCustomerTypeFromQBLO must already exist, because records are added to it rather
    ''' than assigned.
    ''' </summary>
    Private Function PopulateRALRIRENCustomerTypeData(pCustomerTypeRetList As ICustomerTypeRetList, ByRef pCustomerTypeFromQBLO As List(Of RALRIREN.CustomerTypeFromQB), Optional ByRef pOutReason As String = "")
        Dim tmpstring As String = ""
        ' Starts True so the empty-list early return reports success; the catch block also embeds
        ' this value in its message, and it is still True at that point.
        Dim functionReturnValue As Boolean = True
        Try
            If pCustomerTypeRetList Is Nothing OrElse pCustomerTypeRetList.Count < 1 Then
                pOutReason = "no CustomerTypes"
                Return functionReturnValue
            End If
            For CustomerTypeCount As Integer = 0 To pCustomerTypeRetList.Count - 1
                Dim pCustomerTypeRet As Interop.QBFC16.ICustomerTypeRet = pCustomerTypeRetList.GetAt(CustomerTypeCount)
                ' A record is created and later added even when the ret at this index is Nothing;
                ' such a record carries only CompanyID.
                Dim pCustomerTypeFromQB As RALRIREN.CustomerTypeFromQB = New RALRIREN.CustomerTypeFromQB
                pCustomerTypeFromQB.CompanyID = MyCompanyId

                If Not pCustomerTypeRet Is Nothing Then
                    ' Values are HTML-decoded twice, after literal "&quot;" is turned into a
                    ' double quote, so a doubly encoded entity such as "&amp;amp;" ends as "&". A
                    ' missing field is stored as the literal text "NULL", not left empty.
                    If Not pCustomerTypeRet.ListID Is Nothing Then pCustomerTypeFromQB.CustomerTypeListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pCustomerTypeRet.ListID.GetValue.ToString.Replace("&quot;", """"))) Else pCustomerTypeFromQB.CustomerTypeListID = "NULL"
                    If Not pCustomerTypeRet.Name Is Nothing Then pCustomerTypeFromQB.Name = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pCustomerTypeRet.Name.GetValue.ToString.Replace("&quot;", """"))) Else pCustomerTypeFromQB.Name = "NULL"
                    If Not pCustomerTypeRet.FullName Is Nothing Then pCustomerTypeFromQB.FullName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pCustomerTypeRet.FullName.GetValue.ToString.Replace("&quot;", """"))) Else pCustomerTypeFromQB.FullName = "NULL"
                    ' Parent fields are written only when ParentRef exists, so a type without a
                    ' parent leaves both parent properties unset here instead of "NULL".
                    If Not pCustomerTypeRet.ParentRef Is Nothing Then
                        If Not pCustomerTypeRet.ParentRef.FullName Is Nothing Then pCustomerTypeFromQB.ParentCustomerTypeFullName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pCustomerTypeRet.ParentRef.FullName.GetValue.ToString.Replace("&quot;", """"))) Else pCustomerTypeFromQB.ParentCustomerTypeFullName = "NULL"
                        If Not pCustomerTypeRet.ParentRef.ListID Is Nothing Then pCustomerTypeFromQB.ParentCustomerTypeListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pCustomerTypeRet.ParentRef.ListID.GetValue.ToString.Replace("&quot;", """"))) Else pCustomerTypeFromQB.ParentCustomerTypeListID = "NULL"
                    End If
                    ' Unlike the text fields, these are read without a null check. A missing value
                    ' throws, the catch returns False, and records added for earlier indexes stay
                    ' in the list.
                    pCustomerTypeFromQB.IsActive = pCustomerTypeRet.IsActive.GetValue
                    pCustomerTypeFromQB.CreatedDT = pCustomerTypeRet.TimeCreated.GetValue
                    pCustomerTypeFromQB.ModifiedDT = pCustomerTypeRet.TimeModified.GetValue
                End If

                If Not pCustomerTypeFromQB Is Nothing Then pCustomerTypeFromQBLO.Add(pCustomerTypeFromQB)
                ' Set on every pass so the test after the loop sees "success" once any iteration
                ' has finished.
                pOutReason = "success"
                System.Windows.Forms.Application.DoEvents()
                ' DoEvents lets the form handle a Stop click that sets bStop. Records already
                ' added, including the current one, stay in the output list. RetB = eRetB.Canceled marks the
                ' run as user-cancelled.
                If bStop = True Then
                    functionReturnValue = False
                    RetB = eRetB.Canceled
                    pOutReason = "Populate CustomerType: User canceled sync"
                    Return functionReturnValue
                End If
            Next CustomerTypeCount
            ' A non-empty list that runs to the end always leaves "success" here, so a normal
            ' finish returns True with pOutReason cleared.
            functionReturnValue = (pOutReason.ToLower = "success")
            pOutReason = ""
            If functionReturnValue = False Then pOutReason = "Populating RALRIREN CustomerType info from QB data failed " + tmpstring
        Catch ex As Exception
            ' The prefix keeps whatever pOutReason held when the exception hit, for example
            ' "success" from the previous record, followed by the exception message and up to two
            ' levels of inner exception.
            pOutReason = "Populate RALRIREN CustomerType MelvotorIt CustomerType Err=" & functionReturnValue & " " & pOutReason
            functionReturnValue = False
            ' The nested Try stops a failure while building the message from escaping the handler.
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason + ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason + ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex2 As Exception
            End Try
        Finally
            ' Runs on every exit path, including the empty-list and cancel returns, so each call
            ' logs its final result and reason.
            fnDebug("Populate CustomerType Exit " + functionReturnValue.ToString + " " + pOutReason + tmpstring, 5, False, True, False, False, False, False, 3000000)
            WriteLog(INFO & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & "Populate CustomerType " & tmpstring, False, "", "", "", "", "", "", "Added")
        End Try
        Return functionReturnValue
    End Function

    ''' <summary>
    ''' Produces one UOMSetFromQB per set and one UOMUnitFromQB per base or related unit. All units
    ''' go into a single flat list, tied to their set by UOMSetListID and UOMSetName. Result and
    ''' pOutReason follow the same rules as the customer-type populate, with "no UOMs" for an empty
    ''' list.
    ''' </summary>
    Private Function PopulateCISMUOMData(pUOMRetList As Interop.QBFC16.IUnitOfMeasureSetRetList, ByRef pUOMSetFromQBLO As List(Of RALRIREN.UOMSetFromQB), ByRef pUOMUnitFromQBLO As List(Of RALRIREN.UOMUnitFromQB), Optional ByRef pOutReason As String = "")
        Dim tmpstring As String = ""
        Dim functionReturnValue As Boolean = True
        Try
            If pUOMRetList Is Nothing OrElse pUOMRetList.Count < 1 Then
                pOutReason = "no UOMs"
                Return functionReturnValue
            End If
            For UOMCount As Integer = 0 To pUOMRetList.Count - 1
                Dim pUOMRet As Interop.QBFC16.IUnitOfMeasureSetRet = pUOMRetList.GetAt(UOMCount)
                Dim pUOMSetFromQB As RALRIREN.UOMSetFromQB = New RALRIREN.UOMSetFromQB
                pUOMSetFromQB.CompanyID = MyCompanyId

                If Not pUOMRet Is Nothing Then
                    If Not pUOMRet.ListID Is Nothing Then pUOMSetFromQB.UOMSetListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRet.ListID.GetValue.ToString.Replace("&quot;", """"))) Else pUOMSetFromQB.UOMSetListID = "NULL"
                    If Not pUOMRet.Name Is Nothing Then pUOMSetFromQB.UOMSetName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRet.Name.GetValue.ToString.Replace("&quot;", """"))) Else pUOMSetFromQB.UOMSetName = "NULL"
                    ' "uomt" is stripped from the text of the value, so "uomtWeight" is stored as
                    ' "Weight".
                    If Not pUOMRet.UnitOfMeasureType Is Nothing Then pUOMSetFromQB.UOMSetType = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRet.UnitOfMeasureType.GetValue.ToString.Replace("uomt", "").Replace("&quot;", """"))) Else pUOMSetFromQB.UOMSetType = "NULL"
                    pUOMSetFromQB.IsActive = pUOMRet.IsActive.GetValue
                    pUOMSetFromQB.CreatedDT = pUOMRet.TimeCreated.GetValue
                    pUOMSetFromQB.ModifiedDT = pUOMRet.TimeModified.GetValue

                    ' Each stays empty unless DefaultUnitList names a unit for that purpose; these
                    ' are compared against unit names below to set the default flags.
                    Dim DefaultSalesUnit As String = ""
                    Dim DefaultBuyingUnit As String = ""
                    Dim DefaultShippingUnit As String = ""
                    If Not pUOMRet.DefaultUnitList Is Nothing Then
                        ' If several entries share a purpose, the last one wins.
                        For i As Integer = 0 To pUOMRet.DefaultUnitList.Count - 1
                            Dim DefUnit As IDefaultUnit
                            DefUnit = pUOMRet.DefaultUnitList.GetAt(i)
                            If DefUnit.UnitUsedFor.GetValue = ENUnitUsedFor.uufPurchase Then
                                DefaultBuyingUnit = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(DefUnit.Unit.GetValue.ToString.Replace("&quot;", """")))
                            End If
                            If DefUnit.UnitUsedFor.GetValue = ENUnitUsedFor.uufSales Then
                                DefaultSalesUnit = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(DefUnit.Unit.GetValue.ToString.Replace("&quot;", """")))
                            End If
                            If DefUnit.UnitUsedFor.GetValue = ENUnitUsedFor.uufShipping Then
                                DefaultShippingUnit = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(DefUnit.Unit.GetValue.ToString.Replace("&quot;", """")))
                            End If
                        Next
                    End If

                    ' A set whose base unit name is missing or blank gets no base-unit record, but
                    ' still gets its set record and related units.
                    If Not pUOMRet.BaseUnit.Name Is Nothing AndAlso Not pUOMRet.BaseUnit.Name.GetValue.Trim = "" Then
                        Dim pBaseUOMUnitFromQB As RALRIREN.UOMUnitFromQB = New RALRIREN.UOMUnitFromQB
                        pBaseUOMUnitFromQB.IsPurchaseDefaultUnit = False
                        pBaseUOMUnitFromQB.IsSalesDefaultUnit = False
                        pBaseUOMUnitFromQB.IsShippingDefaultUnit = False
                        pBaseUOMUnitFromQB.CompanyID = MyCompanyId
                        ' The base unit is the reference for conversion, so its ratio is fixed at
                        ' 1, while related units carry their own ratio.
                        pBaseUOMUnitFromQB.ConversionRatio = 1
                        pBaseUOMUnitFromQB.IsBaseUnit = True
                        ' The set's ListID and name are already decoded, and decoding them again
                        ' can change them. A stored name "&amp;amp;amp;" becomes "&amp;" on the
                        ' set but "&" on its units. "NULL" passes through unchanged.
                        pBaseUOMUnitFromQB.UOMSetListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMSetFromQB.UOMSetListID.Replace("&quot;", """")))
                        pBaseUOMUnitFromQB.UOMSetName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMSetFromQB.UOMSetName.Replace("&quot;", """")))
                        pBaseUOMUnitFromQB.UOMUnitName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRet.BaseUnit.Name.GetValue.ToString.Replace("&quot;", """")))
                        pBaseUOMUnitFromQB.UOMUnitAbbreviation = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRet.BaseUnit.Abbreviation.GetValue.ToString.Replace("&quot;", """")))
                        ' Default flags compare names case-insensitively, so a default unit "Each"
                        ' flags a base unit named "each". One unit can hold several flags at once.
                        If pBaseUOMUnitFromQB.UOMUnitName.ToLower = DefaultBuyingUnit.ToLower Then pBaseUOMUnitFromQB.IsPurchaseDefaultUnit = True
                        If pBaseUOMUnitFromQB.UOMUnitName.ToLower = DefaultSalesUnit.ToLower Then pBaseUOMUnitFromQB.IsSalesDefaultUnit = True
                        If pBaseUOMUnitFromQB.UOMUnitName.ToLower = DefaultShippingUnit.ToLower Then pBaseUOMUnitFromQB.IsShippingDefaultUnit = True
                        If Not pBaseUOMUnitFromQB Is Nothing Then pUOMUnitFromQBLO.Add(pBaseUOMUnitFromQB)
                    End If

                    If Not pUOMRet.RelatedUnitList Is Nothing AndAlso pUOMRet.RelatedUnitList.Count > 0 Then
                        For relatedUnitCount As Integer = 0 To pUOMRet.RelatedUnitList.Count - 1
                            Dim pUOMRelatedUnit As Interop.QBFC16.IRelatedUnit = pUOMRet.RelatedUnitList.GetAt(relatedUnitCount)
                            Dim pUOMUnitFromQB As RALRIREN.UOMUnitFromQB = New RALRIREN.UOMUnitFromQB
                            pUOMUnitFromQB.IsPurchaseDefaultUnit = False
                            pUOMUnitFromQB.IsSalesDefaultUnit = False
                            pUOMUnitFromQB.IsShippingDefaultUnit = False
                            pUOMUnitFromQB.CompanyID = MyCompanyId
                            pUOMUnitFromQB.UOMSetListID = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMSetFromQB.UOMSetListID.Replace("&quot;", """")))
                            pUOMUnitFromQB.UOMSetName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMSetFromQB.UOMSetName.Replace("&quot;", """")))
                            pUOMUnitFromQB.IsBaseUnit = False
                            ' The interop ratio value is converted to Decimal for the record's
                            ' ConversionRatio.
                            pUOMUnitFromQB.ConversionRatio = Convert.ToDecimal(pUOMRelatedUnit.ConversionRatio.GetValue)
                            pUOMUnitFromQB.UOMUnitName = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRelatedUnit.Name.GetValue.ToString.Replace("&quot;", """")))
                            pUOMUnitFromQB.UOMUnitAbbreviation = System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMRelatedUnit.Abbreviation.GetValue.ToString.Replace("&quot;", """")))
                            ' The stored unit name is decoded once more before comparing, so
                            ' matching uses the same extra decoding applied to the set fields
                            ' above.
                            If System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMUnitFromQB.UOMUnitName.Replace("&quot;", """"))).ToLower = DefaultBuyingUnit.ToLower Then pUOMUnitFromQB.IsPurchaseDefaultUnit = True
                            If System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMUnitFromQB.UOMUnitName.Replace("&quot;", """"))).ToLower = DefaultSalesUnit.ToLower Then pUOMUnitFromQB.IsSalesDefaultUnit = True
                            If System.Web.HttpUtility.HtmlDecode(System.Web.HttpUtility.HtmlDecode(pUOMUnitFromQB.UOMUnitName.Replace("&quot;", """"))).ToLower = DefaultShippingUnit.ToLower Then pUOMUnitFromQB.IsShippingDefaultUnit = True

                            If Not pUOMUnitFromQB Is Nothing Then pUOMUnitFromQBLO.Add(pUOMUnitFromQB)
                        Next
                    End If
                End If

                ' A set's units are appended before the set itself. On cancel, both this set and
                ' its units remain in the lists.
                If Not pUOMSetFromQB Is Nothing Then pUOMSetFromQBLO.Add(pUOMSetFromQB)
                pOutReason = "success"
                System.Windows.Forms.Application.DoEvents()
                ' Mirrors the customer-type cancel: RetB becomes Canceled and the function returns
                ' False after this set has been stored.
                If bStop = True Then
                    functionReturnValue = False
                    RetB = eRetB.Canceled
                    pOutReason = "Populate UOM: User canceled sync"
                    Return functionReturnValue
                End If
            Next UOMCount
            ' As in the customer-type loop, finishing all sets leaves "success", so this returns
            ' True with pOutReason emptied.
            functionReturnValue = (pOutReason.ToLower = "success")
            pOutReason = ""
            If functionReturnValue = False Then pOutReason = "Populating RALRIREN UOM info from QB data failed " + tmpstring
        Catch ex As Exception
            ' Keeps the reason text from the last completed set, then appends the exception
            ' details below.
            pOutReason = "Populate RALRIREN UOM MelvotorIt UOM Err=" & functionReturnValue & " " & pOutReason
            functionReturnValue = False
            Try
                pOutReason = pOutReason & ".   Message: " & ex.Message
                pOutReason = pOutReason + ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason = pOutReason + ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing OrElse ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString)
            Catch ex2 As Exception
            End Try
        Finally
            ' Logged on every exit, including the "no UOMs" and cancel returns.
            fnDebug("Populate UOM Exit " + functionReturnValue.ToString + " " + pOutReason + tmpstring, 5, False, True, False, False, False, False, 3000000)
            WriteLog(INFO & ControlChars.Tab & ControlChars.Tab & ControlChars.Tab & "Populate UOM " & tmpstring, False, "", "", "", "", "", "", "Added")
        End Try
        Return functionReturnValue
    End Function

End Module
End Namespace
