' Turns the linked-transaction list that QuickBooks returns for one sales transaction into
' SalesTransactionLinkedTransactionFromQB records. It copies the parent transaction's IDs, dates
' and customer onto each record and appends the record to the caller's list. The result is a boxed
' Boolean, and pOutReason carries the explanation. The list is filled in place, so records added
' before a failure stay in it. A failure on any entry becomes an exception that the outer handler
' turns into False, and the user's stop flag is checked only after the whole list has been walked.
Option Explicit On

Imports Interop.QBFC16
Imports Microsoft.Win32
Imports System.Data
Imports System.Collections.Generic
Imports System.ComponentModel
Imports ZaltaNex.RALRIREN
Imports System.Web

Namespace ZaltaNex.Melvotor_ITSyncer

Partial Module QBDAccess

#Region "Populate RALRIREN Objects"


#Region " PopulateRALRIRENLinkedTransactionData "
    ''' <summary>
    ''' pSalesTransactionLinkedTransactionFromQBLO must already exist: Add is called on it without a
    ''' check, and a Nothing list surfaces as a failure on the first entry.
    ''' </summary>
    Private Function PopulateRALRIRENLinkedTransactionData(ByVal pTranType As String _
                                                 , ByVal pLinkedTxnList As Interop.QBFC16.ILinkedTxnList _
                                                 , ByRef pSalesTransactionLinkedTransactionFromQBLO As List(Of SalesTransactionLinkedTransactionFromQB) _
                                                 , ByVal pCreatedDT As Date _
                                                 , ByVal pModifiedDT As Date _
                                                 , ByVal pCustomerID As String _
                                                 , ByVal pTxnID As String _
                                                 , ByVal pTxnDate As Date _
                                                 , ByVal pRefNumber As String _
                                                 , ByVal pTxnNumber As String _
                                                 , Optional ByRef pOutReason As String = ""
                                                 ) As Object
        Dim Msg As String = ""
        Dim success As Boolean = True
        Dim LinkedTxnID As String = ""
        Dim SalesTransactionLinkedTransactionFromQBLO As SalesTransactionLinkedTransactionFromQB

        Try
            ' A missing or empty list counts as success with a reason set, and no record is built;
            ' the Finally block still logs this exit.
            If pLinkedTxnList Is Nothing OrElse pLinkedTxnList.Count < 1 Then
                pOutReason = "no Linked Transactions"
                Return success
            End If

            ' Entries that come back as Nothing are skipped without touching pOutReason.
            For i = 0 To pLinkedTxnList.Count - 1 Step 1
                Dim pLinkedTxn As Interop.QBFC16.ILinkedTxn = pLinkedTxnList.GetAt(i)
                LinkedTxnID = ""
                If pLinkedTxn IsNot Nothing Then
                    SalesTransactionLinkedTransactionFromQBLO = New SalesTransactionLinkedTransactionFromQB
                    Try
                        SalesTransactionLinkedTransactionFromQBLO.CompanyID = MyCompanyId
                        SalesTransactionLinkedTransactionFromQBLO.CreatedDT = pCreatedDT
                        SalesTransactionLinkedTransactionFromQBLO.ModifiedDT = pModifiedDT
                        SalesTransactionLinkedTransactionFromQBLO.TxnID = pTxnID
                        SalesTransactionLinkedTransactionFromQBLO.CustomerListID = pCustomerID
                        ' Converts &quot; to a quote first, then HTML-decodes the rest of the ID.
                        LinkedTxnID = HttpUtility.HtmlDecode(QBGetStringVal(pLinkedTxn.TxnID, 0).ToString.Replace("&quot;", ControlChars.Quote))
                        ' Joins parent and linked IDs into one key; for example, parent "ABC-1"
                        ' and linked "XYZ-9" give "ABC-1|XYZ-9".
                        SalesTransactionLinkedTransactionFromQBLO.TxnID_LineID = pTxnID & "|" & LinkedTxnID
                        SalesTransactionLinkedTransactionFromQBLO.TxnType = pTranType
                        SalesTransactionLinkedTransactionFromQBLO.TxnNumber = pTxnNumber
                        SalesTransactionLinkedTransactionFromQBLO.TxnDate = pTxnDate
                        SalesTransactionLinkedTransactionFromQBLO.RefNumber = pRefNumber
                        SalesTransactionLinkedTransactionFromQBLO.LinkedTxnID = LinkedTxnID

                        SalesTransactionLinkedTransactionFromQBLO.LinkedTxnDate = Convert.ToDateTime(pLinkedTxn.TxnDate.GetValue())

                        SalesTransactionLinkedTransactionFromQBLO.LinkedTxnAmount = QBGetDecimalVal(pLinkedTxn.Amount)
                        SalesTransactionLinkedTransactionFromQBLO.LinkedTxnRefNo = HttpUtility.HtmlDecode(QBGetStringVal(pLinkedTxn.RefNumber, 0).Replace("&quot;", ControlChars.Quote))
                        SalesTransactionLinkedTransactionFromQBLO.LinkedTxnType = pLinkedTxn.TxnType.GetAsString
                        SalesTransactionLinkedTransactionFromQBLO.LinkType = pLinkedTxn.LinkType.GetAsString

                        If Not SalesTransactionLinkedTransactionFromQBLO Is Nothing Then
                            pSalesTransactionLinkedTransactionFromQBLO.Add(SalesTransactionLinkedTransactionFromQBLO)
                            success = True
                        End If
                    Catch ex As Exception
                        ' Builds the reason from both IDs and the exception details, then throws
                        ' it so the outer handler makes the whole call return False; records added
                        ' for earlier entries are not removed.
                        pOutReason &= " Create SalesTransactionLinkedTransaction - TxnID=" & pTxnID.ToString & " Linked ID=" & LinkedTxnID.ToString & " Err=" & CStr(Err.Number) & " " & Err.Description
                        Try
                            pOutReason &= ".   Message: " & ex.Message
                            pOutReason &= ".  InnerException: " & CStr(If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString))
                            pOutReason &= ".  InnerExceptionMessage: " & CStr(If((Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing), ex.InnerException.InnerException.Message.ToString, "n/a"))
                        Catch
                        End Try

                        Throw New Exception(pOutReason)
                    End Try

                    ' Only the marker left by the last processed entry survives the loop, and the
                    ' success check after the loop reads it.
                    pOutReason = "success"

                End If
            Next


            ' Gives the UI a chance to process a cancel request so bStop can be seen; a cancel
            ' returns False and sets RetB to Canceled even though every record was already added.
            Application.DoEvents()
            If bStop = True Then
                success = False
                RetB = eRetB.Canceled
                pOutReason = "Populate SalesTransactionLinkedTransaction: User canceled sync"
                Return success
            Else

                ' If every entry was Nothing, pOutReason still holds the caller's incoming value
                ' (empty by default), so success becomes False.
                success = pOutReason.ToLower = "success"

                ' Cleared so that a successful call leaves no reason text for the caller.
                pOutReason = ""

                If success = False Then pOutReason = "Populating RALRIREN SalesTransactionLinkedTransaction info from QB data failed " & Msg

            End If

        Catch ex As Exception
            ' When the failure came from an entry, pOutReason already holds that entry's details,
            ' and ex.Message repeats them after this prefix.
            pOutReason = "Populate RALRIREN SalesTransactionLinkedTransaction Info Err=" & CStr(success) & " " & pOutReason
            Try
                pOutReason &= ".   Message: " & ex.Message
                pOutReason &= ".  InnerException: " & CStr(If(ex.InnerException Is Nothing, "n/a", ex.InnerException.ToString))
                pOutReason &= ".  InnerExceptionMessage: " & CStr(If((Not ex.InnerException Is Nothing AndAlso Not ex.InnerException.InnerException Is Nothing), ex.InnerException.InnerException.Message.ToString, "n/a"))
            Catch
            End Try
            ' The Finally block still runs after this return.
            Return False
        Finally
            ' Runs on every exit, including the early returns, so each call writes one debug line
            ' and one log line.
            fnDebug("Populate SalesTransactionLinkedTransaction Exit " & CStr(success) & " " & pOutReason & Msg, 5, False, True, False, False, False, False, 3000000)

            WriteLog(INFO & vbTab & vbTab & vbTab & "Populate SalesTransactionLinkedTransaction " & Msg, False, "", "", "", "", "", "", "Added")
        End Try

        Return success

    End Function
#End Region

#End Region

End Module

End Namespace
