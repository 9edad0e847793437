' Converts a QuickBooks customer query result into the sync's own record types. It fills five
' caller-supplied lists: one customer row per entry, plus ship-to address, additional note,
' contact and custom field rows tied back to their customer by its ListID. Ship-to, note and
' contact rows are each gated by a DoUploadAR flag, and notes and contacts also need the supported
' qbXML version; custom fields are always read. Between phases it pumps Windows Forms messages and
' checks MelvotorITSync.bStop, so a sync can be cancelled mid-run and keep the rows already added.
' The outcome comes back as a Boolean, plus a reason string and the last customer's ListID and
' EditSequence through ByRef parameters.
Imports Interop.QBFC16
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Convert
Imports System.Deployment.Application
Imports System.Reflection
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports ZaltaNex

Namespace ZaltaNex.Melvotor_ITSyncer
Partial Module QBDAccess


    ''' <summary>
    ''' Returns a Boolean inside the Object result: True after a full pass or for empty input, False
    ''' on cancel or exception. The five lists are appended to and never cleared, so the caller must
    ''' create them first and any earlier contents stay. pOutReason ends as "" on full success, "no
    ''' Customers" for empty input, or a cancel or error text.
    ''' </summary>
    Private Function PopulateRALRIRENCustomerData(ByVal pCustomerCol As Interop.QBFC16.ICustomerRetList, ByRef pCustomerFromQBLO As List(Of RALRIREN.CustomerFromQB), ByRef pCustomerCustomFieldFromQBLO As List(Of RALRIREN.CustomerCustomFieldFromQB), ByRef pCustomerContactFromQBLO As List(Of RALRIREN.CustomerContactFromQB), ByRef pCustomerNoteFromQBLO As List(Of RALRIREN.CustomerNoteFromQB), ByRef pShipToAddressFromQBLO As List(Of RALRIREN.ShipToAddressFromQB), Optional ByRef pOutReason As String = "", Optional ByRef pOutListID As String = "", Optional ByRef pOutEditSequence As String = "") As Object
        Dim ErrMessage As String = ""
        ' Starts True so the early exit for empty input still returns True.
        Dim bSuccess As Boolean = True
        Dim myCustomer As RALRIREN.CustomerFromQB
        Dim myCustomerCustomField As RALRIREN.CustomerCustomFieldFromQB
        Dim myCustomerContact As RALRIREN.CustomerContactFromQB
        Dim myShipToAddress As RALRIREN.ShipToAddressFromQB
        Dim myCustomerNote As RALRIREN.CustomerNoteFromQB
        Dim pcust As Integer
        Try
            ' For Nothing or zero entries, Exit Try jumps to Finally and then to Return bSuccess,
            ' so the caller gets True together with the reason "no Customers".
            If pCustomerCol Is Nothing OrElse pCustomerCol.Count < 1 Then
                pOutReason = "no Customers"
                Exit Try
            End If
            '-------------------------------------------------------------------------------------------------
            'Set field values for Clients
            '-------------------------------------------------------------------------------------------------
            For pcust = 0 To pCustomerCol.Count - 1
                ' GetAt is zero-based, matching the loop from 0 to Count - 1.
                Dim pcustomerRet As Interop.QBFC16.ICustomerRet = pCustomerCol.GetAt(pcust)

                '------------------------------------NON LOOPED FIELDS
                myCustomer = New RALRIREN.CustomerFromQB With {.CompanyID = MelvotorITSync.MyCompanyId, .CustomerListID = QBGetStringVal(pcustomerRet.ListID, 0)}
                With myCustomer
                    '------------------------------------NON LOOPED FIELDS
                    .CompanyID = MelvotorITSync.MyCompanyId
                    .FirstName = QBGetStringVal(pcustomerRet.FirstName, 0)
                    .LastName = QBGetStringVal(pcustomerRet.LastName, 0)
                    .MiddleName = QBGetStringVal(pcustomerRet.MiddleName, 0)
                    .Name = QBGetStringVal(pcustomerRet.Name, 0)
                    .FullName = QBGetStringVal(pcustomerRet.FullName, 0)
                    ' The timestamp is turned into text and parsed back with Convert.ToDateTime,
                    ' so an unparsable form throws and ends in the Catch.
                    .CreatedDT = ToDateTime(pcustomerRet.TimeCreated.GetValue.ToString)
                    .ModifiedDT = ToDateTime(pcustomerRet.TimeModified.GetValue.ToString)

                    ' Each address part tests BillAddress on its own. When the customer has no
                    ' bill address, every part becomes an empty string rather than Nothing; the
                    ' reference fields below follow the same pattern.
                    .BillAddress1 = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.Addr1, 0), "")
                    .BillAddress2 = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.Addr2, 0), "")
                    .BillAddress3 = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.Addr3, 0), "")
                    .BillAddress4 = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.Addr4, 0), "")
                    .BillAddressCity = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.City, 0), "")
                    .BillAddressState = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.State, 0), "")
                    .BillAddressPostalCode = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.PostalCode, 0), "")
                    .BillAddressCountry = If(pcustomerRet.BillAddress IsNot Nothing, QBGetStringVal(pcustomerRet.BillAddress.Country, 0), "")

                    .Contact = QBGetStringVal(pcustomerRet.Contact, 50)
                    ' A blank Contact is built from the name parts. For example, First "Ann",
                    ' Middle "" and Last "Lee" concatenate to "Ann  Lee", the double space
                    ' collapses to "Ann Lee", and Trim strips any space left at either end.
                    If .Contact.Trim = "" Then .Contact = String.Concat(.FirstName, " ", .MiddleName, " ", .LastName).Replace("  ", " ").Trim
                    .Email = QBGetStringVal(pcustomerRet.Email, 0)
                    ' The flag goes through its string form, so Convert.ToBoolean must receive
                    ' text such as "True" or "False".
                    .IsActive = ToBoolean(pcustomerRet.IsActive.GetValue.ToString())
                    .Notes = QBGetStringVal(pcustomerRet.Notes, 0)
                    .ParentRefListID = If(pcustomerRet.ParentRef IsNot Nothing, QBGetStringVal(pcustomerRet.ParentRef.ListID, 0), "")

                    .Phone = QBGetStringVal(pcustomerRet.Phone, 0)
                    .AlternatePhone = QBGetStringVal(pcustomerRet.AltPhone, 0)
                    .Fax = QBGetStringVal(pcustomerRet.Fax, 0)

                    .PriceLevelListID = If(pcustomerRet.PriceLevelRef IsNot Nothing, QBGetStringVal(pcustomerRet.PriceLevelRef.ListID, 0), "")
                    .PriceLevelFullName = If(pcustomerRet.PriceLevelRef IsNot Nothing, QBGetStringVal(pcustomerRet.PriceLevelRef.FullName, 0), "")
                    .SalesRepListID = If(pcustomerRet.SalesRepRef IsNot Nothing, QBGetStringVal(pcustomerRet.SalesRepRef.ListID, 0), "")
                    .SalesRepFullName = If(pcustomerRet.SalesRepRef IsNot Nothing, QBGetStringVal(pcustomerRet.SalesRepRef.FullName, 0), "")

                    .TermsListID = If(pcustomerRet.TermsRef IsNot Nothing, QBGetStringVal(pcustomerRet.TermsRef.ListID, 0), "")
                    .TermsFullName = If(pcustomerRet.TermsRef IsNot Nothing, QBGetStringVal(pcustomerRet.TermsRef.FullName, 0), "")
                    .CustomerTypeListID = If(pcustomerRet.CustomerTypeRef IsNot Nothing, QBGetStringVal(pcustomerRet.CustomerTypeRef.ListID, 0), "")
                    .CustomerTypeFullName = If(pcustomerRet.CustomerTypeRef IsNot Nothing, QBGetStringVal(pcustomerRet.CustomerTypeRef.FullName, 0), "")
                    .JobType = If(pcustomerRet.JobTypeRef IsNot Nothing, QBGetStringVal(pcustomerRet.JobTypeRef.FullName, 0), "")
                    .JobTypeListID = If(pcustomerRet.JobTypeRef IsNot Nothing, QBGetStringVal(pcustomerRet.JobTypeRef.ListID, 0), "")

                    .SalesTaxCodeListID = If(pcustomerRet.SalesTaxCodeRef IsNot Nothing, QBGetStringVal(pcustomerRet.SalesTaxCodeRef.ListID, 0), "")
                    .SalesTaxCodeFullName = If(pcustomerRet.SalesTaxCodeRef IsNot Nothing, QBGetStringVal(pcustomerRet.SalesTaxCodeRef.FullName, 0), "")

                    .Balance = QBGetDecimalVal(pcustomerRet.Balance)
                    .TotalBalance = QBGetDecimalVal(pcustomerRet.TotalBalance)
                    .CreditLimit = QBGetDecimalVal(pcustomerRet.CreditLimit)
                End With
                ' The customer is added before its child rows are gathered, so a cancel or
                ' exception later in this iteration leaves it in the list without all of its
                ' children.
                pCustomerFromQBLO.Add(myCustomer)
                ' Ship-to addresses are read only when DoUploadAR(15) is True.
                If MelvotorITSync.DoUploadAR(15) Then
                    'For pCustomer.ShiptoAddress_List 
                    Dim pShiptoAddressList As Interop.QBFC16.IShipToAddressList = pcustomerRet.ShipToAddressList
                    Dim iishipto As Int16 = 0
                    If pShiptoAddressList IsNot Nothing Then
                        For iishipto = 0 To pShiptoAddressList.Count - 1
                            Dim pShiptoAddress As Interop.QBFC16.IShipToAddress = pShiptoAddressList.GetAt(iishipto)
                            myShipToAddress = New RALRIREN.ShipToAddressFromQB
                            myShipToAddress.CompanyID = MelvotorITSync.MyCompanyId
                            myShipToAddress.CustomerListID = myCustomer.CustomerListID
                            ' Ship-to rows carry the parent customer's created and modified times,
                            ' not times of their own.
                            myShipToAddress.CreatedDT = myCustomer.CreatedDT
                            myShipToAddress.ModifiedDT = myCustomer.ModifiedDT
                            myShipToAddress.ShipToAddressName = QBGetStringVal(pShiptoAddress.Name, 0)
                            myShipToAddress.DefaultShipTo = ToBoolean(pShiptoAddress.DefaultShipTo.GetValue.ToString)
                            myShipToAddress.ShipToAddress1 = QBGetStringVal(pShiptoAddress.Addr1, 0)
                            myShipToAddress.ShipToAddress2 = QBGetStringVal(pShiptoAddress.Addr2, 0)
                            myShipToAddress.ShipToAddress3 = QBGetStringVal(pShiptoAddress.Addr3, 0)
                            myShipToAddress.ShipToAddress4 = QBGetStringVal(pShiptoAddress.Addr4, 0)
                            myShipToAddress.ShipToAddressCity = QBGetStringVal(pShiptoAddress.City, 0)
                            myShipToAddress.ShipToAddressState = QBGetStringVal(pShiptoAddress.State, 0)
                            myShipToAddress.ShipToAddressPostalCode = QBGetStringVal(pShiptoAddress.PostalCode, 0)
                            myShipToAddress.ShipToAddressCountry = QBGetStringVal(pShiptoAddress.Country, 0)
                            ' VB treats a Nothing string as equal to "", so this keeps only named
                            ' addresses. A name of "   " fails the Trim test and the row is
                            ' dropped.
                            If myShipToAddress IsNot Nothing AndAlso myShipToAddress.ShipToAddressName <> Nothing AndAlso myShipToAddress.ShipToAddressName.Trim <> "" Then pShipToAddressFromQBLO.Add(myShipToAddress)
                        Next
                    End If
                End If
                ' Pumps pending Windows Forms messages so the UI stays responsive during a long
                ' loop; bStop is then checked after each phase of every customer.
                System.Windows.Forms.Application.DoEvents()
                If MelvotorITSync.bStop Then
                    ' Cancel path: marks failure, records the canceled state in Common.RetB, and
                    ' Exit Try goes through Finally to Return bSuccess, which yields False.
                    bSuccess = False
                    Common.RetB = eRetB.Canceled
                    pOutReason = "Get Customers: User canceled sync"
                    Exit Try
                End If
                ' Notes need both DoUploadAR(11) and a version text containing "12.". And does not
                ' short-circuit, so both sides are always evaluated.
                If MelvotorITSync.DoUploadAR(11) And Common.SupportedQBXMLVersion.Contains("12.") Then
                    'For pCustomer.Notes_List
                    Dim ppAdditionalNotesList As Interop.QBFC16.IAdditionalNotesRetList = pcustomerRet.AdditionalNotesRetList
                    Dim iiNote As Int16 = 0
                    If ppAdditionalNotesList IsNot Nothing Then
                        For iiNote = 0 To ppAdditionalNotesList.Count - 1
                            Dim pAdditionalNote As Interop.QBFC16.IAdditionalNotesRet = ppAdditionalNotesList.GetAt(iiNote)
                            myCustomerNote = New RALRIREN.CustomerNoteFromQB
                            myCustomerNote.CompanyID = MelvotorITSync.MyCompanyId
                            myCustomerNote.CustomerListID = myCustomer.CustomerListID
                            myCustomerNote.CreatedDT = myCustomer.CreatedDT
                            myCustomerNote.ModifiedDT = myCustomer.ModifiedDT
                            ' The note date comes from the note itself, while CreatedDT and
                            ' ModifiedDT above are copied from the customer.
                            myCustomerNote.NoteDate = ToDateTime(pAdditionalNote.Date.GetValue.ToString)
                            myCustomerNote.Note = QBGetStringVal(pAdditionalNote.Note, 0)
                            ' NoteID passes through Convert.ToInt32 before CStr, so a non-numeric
                            ' value throws FormatException and the whole call returns False from
                            ' the Catch.
                            myCustomerNote.NoteID = CStr(ToInt32(pAdditionalNote.NoteID.GetValue.ToString))
                            If myCustomerNote IsNot Nothing Then
                                pCustomerNoteFromQBLO.Add(myCustomerNote)
                                ' Logs only when the verbosity is exactly 3, not at higher levels.
                                If Common.intLogVerbosity = 3 Then Common.fnDebug("add customernote " & myCustomerNote.CustomerListID.ToString & " " & myCustomerNote.NoteID.ToString & " " & myCustomerNote.NoteDate.ToString, 5, False, True, False, False, False, False, 3000000)
                            End If

                        Next
                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
                If MelvotorITSync.bStop Then
                    bSuccess = False
                    Common.RetB = eRetB.Canceled
                    pOutReason = "Get Customers: User canceled sync"
                    Exit Try
                End If
                ' Contacts use the same double gate as notes, with DoUploadAR(12).
                If MelvotorITSync.DoUploadAR(12) And Common.SupportedQBXMLVersion.Contains("12.") Then
                    Dim ppContactList As Interop.QBFC16.IContactsRetList = pcustomerRet.ContactsRetList
                    Dim iiContact As Int16 = 0
                    If ppContactList IsNot Nothing Then
                        For iiContact = 0 To ppContactList.Count - 1
                            Dim pContact As Interop.QBFC16.IContactsRet = ppContactList.GetAt(iiContact)
                            myCustomerContact = New RALRIREN.CustomerContactFromQB
                            myCustomerContact.CompanyID = MelvotorITSync.MyCompanyId
                            myCustomerContact.CustomerListID = myCustomer.CustomerListID
                            ' Unlike the other child rows, contacts carry their own ListID and
                            ' timestamps from the QuickBooks contact record.
                            myCustomerContact.ContactListID = pContact.ListID.GetValue.ToString
                            myCustomerContact.CreatedDT = ToDateTime(pContact.TimeCreated.GetValue.ToString)
                            myCustomerContact.ModifiedDT = ToDateTime(pContact.TimeModified.GetValue.ToString)
                            ' Name and FullName hold the parent customer's values, so every
                            ' contact row names its customer, not the person.
                            myCustomerContact.Name = myCustomer.Name
                            myCustomerContact.FullName = myCustomer.FullName
                            myCustomerContact.ContactFirstName = QBGetStringVal(pContact.FirstName, 0)
                            myCustomerContact.ContactMiddleName = QBGetStringVal(pContact.MiddleName, 0)
                            myCustomerContact.ContactLastName = QBGetStringVal(pContact.LastName, 0)
                            myCustomerContact.ContactTitle = QBGetStringVal(pContact.JobTitle, 0)
                            myCustomerContact.ContactSalutation = QBGetStringVal(pContact.Salutation, 0)

                            ' Always empty, because the QuickBooks contact gives no method value
                            ' to copy.
                            myCustomerContact.Methods = "" 'no method in QB contact


                            ' At verbosity exactly 5 the whole contact row is written out. Calling
                            ' ToString on each field means a Nothing field would throw here and
                            ' end the run in the Catch.
                            If Common.intLogVerbosity = 5 Then ErrorLogHandling.WriteLog("Add customercontact: " & myCustomerContact.CompanyID.ToString & " " & myCustomerContact.CompanyID.ToString & " " & myCustomerContact.CustomerListID.ToString & " " & myCustomerContact.ContactListID.ToString & " " & myCustomerContact.CreatedDT.ToString & " " & myCustomerContact.ModifiedDT.ToString & " " & myCustomerContact.Name.ToString & " " & myCustomerContact.FullName.ToString & " " & myCustomerContact.ContactFirstName.ToString & " " & myCustomerContact.ContactMiddleName.ToString & " " & myCustomerContact.ContactLastName.ToString & " " & myCustomerContact.ContactTitle.ToString & " " & myCustomerContact.ContactSalutation.ToString & " " & myCustomerContact.Methods.ToString & " ", False, "", "", "", "", "", "", "Added")
                            If myCustomerContact IsNot Nothing Then
                                pCustomerContactFromQBLO.Add(myCustomerContact)
                                If Common.intLogVerbosity >= eLogVerbosity.Debug Then ErrorLogHandling.WriteLog("Add customercontact " & myCustomerContact.CustomerListID.ToString & " " & myCustomerContact.ContactListID.ToString & " " & myCustomerContact.Name.ToString, False, "", "", "", "", "", "", "Added")
                            End If
                        Next

                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
                If MelvotorITSync.bStop Then
                    bSuccess = False
                    Common.RetB = eRetB.Canceled
                    pOutReason = "Get Customers: User canceled sync"
                    Exit Try
                End If

                'For pCustomer.DataExt_List 
                Dim pDataExtRetList As Interop.QBFC16.IDataExtRetList = pcustomerRet.DataExtRetList
                Dim iiDataExt As Int16 = 0
                If pDataExtRetList IsNot Nothing Then
                    For iiDataExt = 0 To pDataExtRetList.Count - 1
                        Dim pDataExt As Interop.QBFC16.IDataExtRet = pDataExtRetList.GetAt(iiDataExt)
                        myCustomerCustomField = New RALRIREN.CustomerCustomFieldFromQB
                        myCustomerCustomField.CompanyID = MelvotorITSync.MyCompanyId
                        myCustomerCustomField.CustomerListID = myCustomer.CustomerListID
                        myCustomerCustomField.CreatedDT = myCustomer.CreatedDT
                        myCustomerCustomField.ModifiedDT = myCustomer.ModifiedDT
                        myCustomerCustomField.DataExtName = QBGetStringVal(pDataExt.DataExtName, 0)
                        ' The value passes 200 as the second argument to QBGetStringVal, while the
                        ' name and type pass 0.
                        myCustomerCustomField.DataExtValue = QBGetStringVal(pDataExt.DataExtValue, 200)
                        myCustomerCustomField.DataExtType = QBGetStringVal(pDataExt.DataExtType, 0)
                        If myCustomerCustomField IsNot Nothing Then
                            pCustomerCustomFieldFromQBLO.Add(myCustomerCustomField)
                            If Common.intLogVerbosity >= eLogVerbosity.Debug Then Common.fnDebug("add customercustomfield " & myCustomerCustomField.CustomerListID.ToString & " " & myCustomerCustomField.DataExtName.ToString & " " & myCustomerCustomField.DataExtValue.ToString, 5, False, True, False, False, False, False, 3000000)
                        End If
                    Next
                End If
                ' These outputs are overwritten on every iteration, so after three customers they
                ' hold the ListID and EditSequence of the third.
                pOutEditSequence = pcustomerRet.EditSequence.GetValue
                pOutListID = pcustomerRet.ListID.GetValue
                ' This "success" marker is what the check after the loop tests for.
                pOutReason = "success"
                System.Windows.Forms.Application.DoEvents()
                ' Uses a different message from the earlier checks, which shows the cancel came
                ' after a customer's custom fields were read.
                If MelvotorITSync.bStop Then
                    bSuccess = False
                    Common.RetB = eRetB.Canceled
                    pOutReason = "Populate Customers: User canceled sync"
                    Exit Try
                End If
            Next
            ' Every completed iteration sets the reason to "success", so a finished loop yields
            ' True here.
            bSuccess = If(pOutReason.ToLower = "success", True, False)
            ' Cleared so a full success reports an empty reason to the caller.
            pOutReason = ""
            If bSuccess = False Then
                pOutReason = "Populating RALRIREN customer info from QB data failed " & ErrMessage
            End If
        Catch ex As Exception
            ' The prefix keeps the flag and any earlier reason. For example, an exception while
            ' reading the second customer gives "Populate RALRIREN Customer Info Err=True success.
            ' Message: ...", because the first customer left "success".
            pOutReason = "Populate RALRIREN Customer Info Err=" + bSuccess.ToString + " " + pOutReason
            ' Building the message is wrapped in its own Try so a failure while reading exception
            ' details cannot escape the Catch.
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString)
                pOutReason &= ".  InnerExceptionMessage: " & If(ex.InnerException Is Nothing, "n/a", If(ex.InnerException.InnerException Is Nothing, "n/a", ex.InnerException.InnerException.Message.ToString))
            Catch exx As Exception
            End Try
            ' Finally still runs before this False is returned.
            Return False
        Finally
            ' Finally runs on every exit: a full pass, empty input, cancel or exception. Each path
            ' is logged with the current flag and reason.
            Common.fnDebug("Populate Customers Exit " & bSuccess.ToString & " " & pOutReason & ErrMessage, 5, False, True, False, False, False, False, 3000000)
            ErrorLogHandling.WriteLog("INFO" & vbTab & vbTab & vbTab & "Populate Customers " & ErrMessage, False, "", "", "", "", "", "", "Added")
        End Try
        ' Reached after a full pass and for empty input, both True, and after a cancel, False. The
        ' exception path has already returned False.
        Return bSuccess
    End Function


End Module
End Namespace
