' Stands in for QuickBooks Desktop (the company and its request processor): keeps the company in
' a plain XML company file and answers the requests of a message set.
Imports System.Globalization
Imports System.IO

Namespace QuickBooksStandIn

    ''' <summary>
    ''' The company file is one root element holding records, each a Ret element as the program
    ''' reads it: CompanyRet, HostRet, PreferencesRet, DataExtDefRet, CustomerRet, ItemServiceRet
    ''' and the other item kinds, StandardTermsRet, InvoiceRet, ListDeletedRet, TxnDeletedRet, ...
    ''' Child elements carry the member names (ListID, Name, TimeModified, CustomerRef/FullName,
    ''' InvoiceLineRet, DataExtRet, ...).
    ''' </summary>
    Public Class QBCompany

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Public ReadOnly FileName As String
        Public ReadOnly Doc As XDocument
        Private ReadOnly Iterators As New Dictionary(Of String, List(Of XElement))
        Private Changed As Boolean

        Public Sub New(fileName As String)
            Me.FileName = fileName
            Doc = XDocument.Load(fileName)
        End Sub

        Public ReadOnly Property Root As XElement
            Get
                Return Doc.Root
            End Get
        End Property

        ''' <summary>Writes the company back, if a request changed it.</summary>
        Public Sub Save()
            If Not Changed Then Return
            Doc.Save(FileName)
            Changed = False
        End Sub

        ' ---- kinds ----

        ''' <summary>The interface of a response's Detail: I{Kind}RetList, IOR{Kind}RetList or I{Kind}Ret.</summary>
        Public Shared Function DetailType(rqKind As String) As Type
            If rqKind.EndsWith("Query") Then
                Dim k = rqKind.Substring(0, rqKind.Length - 5)
                Return If(QBNode.QBType("I" & k & "RetList"), If(QBNode.QBType("IOR" & k & "RetList"), QBNode.QBType("I" & k & "Ret")))
            End If
            Return QBNode.QBType("I" & rqKind.Substring(0, rqKind.Length - 3) & "Ret")
        End Function

        ''' <summary>The record element names a query returns.</summary>
        Public Shared Function RecordNames(queryKind As String) As String()
            Dim dt = DetailType(queryKind)
            If dt Is Nothing Then Return {queryKind.Substring(0, queryKind.Length - 5) & "Ret"}
            If QBNode.IsList(dt) Then
                Dim item = QBNode.ListItemType(dt)
                If item Is Nothing Then Return {dt.Name.Substring(1, dt.Name.Length - 5)}
                If QBNode.IsOr(item) Then Return QBNode.OrBranches(item)
                Return {item.Name.Substring(1)}
            End If
            Return {dt.Name.Substring(1)}
        End Function

        ' ---- message sets ----

        ''' <summary>Answers every request of a QBXMLMsgsRq element, in order; gives the QBXMLMsgsRs element.</summary>
        Public Function Process(msgsRq As XElement) As XElement
            Dim msgsRs As New XElement("QBXMLMsgsRs")
            Dim root As New XElement("QBXML", msgsRs)
            Dim onError = If(msgsRq.Element("Attributes")?.Attribute("OnError")?.Value, If(msgsRq.Attribute("onError")?.Value, "Stop"))
            Dim stopped = False
            For Each rq In msgsRq.Elements().Where(Function(e) e.Name.LocalName.EndsWith("Rq")).ToList()
                Dim kind = rq.Name.LocalName.Substring(0, rq.Name.LocalName.Length - 2)
                Dim rs As New XElement(kind & "Rs")
                If rq.Attribute("requestID") IsNot Nothing Then rs.SetAttributeValue("requestID", rq.Attribute("requestID").Value)
                msgsRs.Add(rs)
                If stopped Then
                    SetStatus(rs, 3231, "Error", "The request has not been processed.")
                    Continue For
                End If
                Try
                    If kind.EndsWith("Query") Then
                        DoQuery(rq, kind, rs)
                    ElseIf kind = "DataExtAdd" OrElse kind = "DataExtMod" Then
                        DoDataExt(rq, rs)
                    ElseIf kind.EndsWith("Add") Then
                        DoAdd(rq, kind.Substring(0, kind.Length - 3), rs)
                    Else
                        ' Any other request kind, such as CustomerMod, InvoiceMod, ListDel or
                        ' TxnDel, gets status 3250 in this stub and changes nothing, while
                        ' QuickBooks Desktop carries out modify and delete requests.
                        SetStatus(rs, 3250, "Error", "This feature is not enabled or not available in this version of QuickBooks.")
                    End If
                Catch ex As Exception
                    rs.RemoveNodes()
                    SetStatus(rs, 3000, "Error", ex.Message)
                End Try
                If CInt(rs.Attribute("statusCode").Value) > 1 AndAlso Not onError.EndsWith("ontinue") AndAlso Not onError.StartsWith("continue") Then stopped = True
            Next
            Return msgsRs
        End Function

        Private Shared Sub SetStatus(rs As XElement, code As Integer, severity As String, message As String)
            rs.SetAttributeValue("statusCode", code.ToString(Inv))
            rs.SetAttributeValue("statusSeverity", severity)
            rs.SetAttributeValue("statusMessage", message)
        End Sub

        ' ---- queries ----

        Private Sub DoQuery(rq As XElement, kind As String, rs As XElement)
            Dim names = RecordNames(kind)
            ' The iterator is a child of the request, or an attribute in qbXML given as text.
            Dim iterator = If(rq.Element("iterator")?.Value, rq.Attribute("iterator")?.Value)
            Dim max = Desc(rq, "MaxReturned")
            Dim found As List(Of XElement)
            If iterator = "Continue" Then
                Dim id = If(rq.Element("iteratorID")?.Value, rq.Attribute("iteratorID")?.Value)
                If id Is Nothing OrElse Not Iterators.TryGetValue(id, found) Then
                    SetStatus(rs, 3170, "Error", "The iterator """ & id & """ is not valid or has expired.")
                    Return
                End If
                rs.SetAttributeValue("iteratorID", id)
            Else
                found = Root.Elements().Where(Function(e) names.Contains(e.Name.LocalName) AndAlso Matches(e, rq)).ToList()
                If iterator = "Start" Then
                    Dim id = "{" & Guid.NewGuid().ToString() & "}"
                    Iterators(id) = found
                    rs.SetAttributeValue("iteratorID", id)
                End If
            End If

            Dim take = found.Count
            If max IsNot Nothing AndAlso max.Value.Trim() <> "" Then take = Math.Min(take, CInt(max.Value))
            Dim batch = found.Take(take).ToList()
            If iterator IsNot Nothing Then
                found.RemoveRange(0, take)
                rs.SetAttributeValue("iteratorRemainingCount", found.Count.ToString(Inv))
                If found.Count = 0 Then Iterators.Remove(rs.Attribute("iteratorID").Value)
            End If

            Dim owners = rq.Elements("OwnerID").Select(Function(e) e.Value).ToList()
            Dim lines = rq.Element("IncludeLineItems")?.Value = "true"
            Dim linked = rq.Element("IncludeLinkedTxns")?.Value = "true"
            For Each rec In batch
                Dim copy As New XElement(rec)
                ' Custom fields come only for the owners asked for, lines and linked
                ' transactions only when asked for.
                copy.Descendants("DataExtRet").Where(Function(d) Not owners.Contains(If(d.Element("OwnerID")?.Value, "0"))).Remove()
                If copy.Element("TxnID") IsNot Nothing Then
                    If Not lines Then copy.Elements().Where(Function(c) c.Name.LocalName.EndsWith("LineRet") OrElse c.Name.LocalName.EndsWith("LineGroupRet")).Remove()
                    If Not linked Then copy.Elements("LinkedTxn").Remove()
                End If
                rs.Add(copy)
            Next
            If batch.Count = 0 Then
                SetStatus(rs, 1, "Info", "A query request did not find a matching object in QuickBooks")
            Else
                SetStatus(rs, 0, "Info", "Status OK")
            End If
        End Sub

        Private Shared Function Desc(el As XElement, name As String) As XElement
            Return el.Descendants(name).FirstOrDefault()
        End Function

        Private Shared Function Ci(a As String, b As String) As Boolean
            Return String.Equals(a, b, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Shared Function RecName(rec As XElement) As String
            Return If(rec.Element("FullName")?.Value, If(rec.Element("Name")?.Value, rec.Element("Initial")?.Value))
        End Function

        ''' <summary>Whether a record passes the filters a query sets.</summary>
        Private Function Matches(rec As XElement, rq As XElement) As Boolean
            Dim ids = rq.Elements("ListID").Select(Function(e) e.Value).ToList()
            Dim fullNames = rq.Elements("FullName").Select(Function(e) e.Value).ToList()
            Dim txnIds = rq.Elements("TxnID").Select(Function(e) e.Value).ToList()
            Dim refNumbers = rq.Elements("RefNumber").Select(Function(e) e.Value).ToList()
            If ids.Count > 0 AndAlso Not ids.Contains(rec.Element("ListID")?.Value) Then Return False
            If fullNames.Count > 0 AndAlso Not fullNames.Any(Function(n) Ci(n, RecName(rec))) Then Return False
            If txnIds.Count > 0 AndAlso Not txnIds.Contains(rec.Element("TxnID")?.Value) Then Return False
            If refNumbers.Count > 0 AndAlso Not refNumbers.Any(Function(n) Ci(n, rec.Element("RefNumber")?.Value)) Then Return False
            Dim byId = ids.Count + fullNames.Count + txnIds.Count + refNumbers.Count > 0

            ' Custom field definitions: those of the owners asked for.
            Dim owners = rq.Elements("OwnerID").Select(Function(e) e.Value).ToList()
            If owners.Count > 0 AndAlso rec.Element("OwnerID") IsNot Nothing AndAlso Not owners.Contains(rec.Element("OwnerID").Value) Then Return False

            ' Active status: list records only, and not when asked for by ID or name.
            If Not byId AndAlso rec.Element("ListID") IsNot Nothing Then
                Dim status = If(Desc(rq, "ActiveStatus")?.Value, "ActiveOnly")
                Dim active = rec.Element("IsActive")?.Value <> "false"
                If status = "ActiveOnly" AndAlso Not active Then Return False
                If status = "InactiveOnly" AndAlso active Then Return False
            End If

            If Not InRange(rec.Element("TimeModified")?.Value, Desc(rq, "FromModifiedDate"), Desc(rq, "ToModifiedDate")) Then Return False
            If Not InRange(rec.Element("TxnDate")?.Value, Desc(rq, "FromTxnDate"), Desc(rq, "ToTxnDate")) Then Return False
            If Not InRange(rec.Element("TimeDeleted")?.Value, Desc(rq, "FromDeletedDate"), Desc(rq, "ToDeletedDate")) Then Return False

            ' Deleted lists and transactions: the kinds asked for.
            For Each g In rq.Elements().Where(Function(e) e.Name.LocalName.EndsWith("DelType")).GroupBy(Function(e) e.Name.LocalName)
                If Not g.Any(Function(e) e.Value = rec.Element(g.Key)?.Value) Then Return False
            Next

            ' A name filter: Name with its MatchCriterion, against the record's name.
            Dim nf = Desc(rq, "NameFilter")
            If nf IsNot Nothing AndAlso nf.Element("Name") IsNot Nothing Then
                If Not NameMatches(RecName(rec), nf.Element("Name").Value, nf.Element("MatchCriterion")?.Value) Then Return False
            End If

            ' A filter on a reference (EntityFilter, SiteFilter, ...): its ListIDs or FullNames
            ' against the record's matching Ref (EntityFilter: CustomerRef or VendorRef).
            For Each f In rq.Descendants().Where(Function(e) e.Name.LocalName.EndsWith("Filter") AndAlso (e.Element("ListID") IsNot Nothing OrElse e.Element("FullName") IsNot Nothing))
                Dim prefix = f.Name.LocalName.Substring(0, f.Name.LocalName.Length - 6)
                Dim refs = rec.Descendants().Where(Function(e) e.Name.LocalName.EndsWith(prefix & "Ref") OrElse
                                                        (prefix = "Entity" AndAlso (e.Name.LocalName = "CustomerRef" OrElse e.Name.LocalName = "VendorRef"))).ToList()
                Dim fIds = f.Elements("ListID").Select(Function(e) e.Value).ToList()
                Dim fNames = f.Elements("FullName").Select(Function(e) e.Value).ToList()
                Dim crit = f.Element("MatchCriterion")?.Value
                If Not refs.Any(Function(r) fIds.Contains(r.Element("ListID")?.Value) OrElse
                                    fNames.Any(Function(n) NameMatches(r.Element("FullName")?.Value, n, crit))) Then Return False
            Next
            Return True
        End Function

        Private Shared Function NameMatches(value As String, pattern As String, criterion As String) As Boolean
            If value Is Nothing Then Return False
            Dim v = value.ToLowerInvariant(), p = pattern.ToLowerInvariant()
            Select Case criterion
                Case "StartsWith" : Return v.StartsWith(p)
                Case "Contains" : Return v.Contains(p)
                Case "EndsWith" : Return v.EndsWith(p)
                Case Else : Return v = p
            End Select
        End Function

        ''' <summary>A date-only bound covers its whole day.</summary>
        Private Shared Function InRange(value As String, fromEl As XElement, toEl As XElement) As Boolean
            If fromEl Is Nothing AndAlso toEl Is Nothing Then Return True
            If String.IsNullOrEmpty(value) Then Return False
            Dim v = Date.Parse(value, Inv)
            If fromEl IsNot Nothing AndAlso fromEl.Value <> "" AndAlso v < Date.Parse(fromEl.Value, Inv) Then Return False
            If toEl IsNot Nothing AndAlso toEl.Value <> "" Then
                Dim t = Date.Parse(toEl.Value, Inv)
                If Not toEl.Value.Contains("T") Then t = t.AddDays(1).AddTicks(-1)
                If v > t Then Return False
            End If
            Return True
        End Function

        ' ---- adds ----

        Private Sub DoAdd(rq As XElement, kind As String, rs As XElement)
            Dim rec = ToRet(rq, kind & "Ret")
            Dim retType = QBNode.QBType("I" & kind & "Ret")
            Dim isTxn = retType IsNot Nothing AndAlso retType.GetProperty("TxnID") IsNot Nothing

            For Each r In rec.Descendants().Where(Function(e) e.Name.LocalName.EndsWith("Ref")).ToList()
                Dim problem = ResolveRef(r, kind)
                If problem IsNot Nothing Then
                    SetStatus(rs, 3140, "Error", problem)
                    Return
                End If
            Next
            For Each a In rec.Descendants("AppliedToTxnRet")
                Dim id = a.Element("TxnID")?.Value
                If id Is Nothing OrElse Not Root.Elements().Any(Function(e) e.Element("TxnID")?.Value = id) Then
                    SetStatus(rs, 3120, "Error", "Object """ & id & """ specified in the request cannot be found.")
                    Return
                End If
            Next

            Dim now = Date.Now
            ' These time stamps carry no UTC offset, while QuickBooks Desktop returns TimeCreated
            ' and TimeModified with one, such as -05:00.
            Dim stamp = now.ToString("yyyy-MM-ddTHH:mm:ss", Inv)
            Dim head As New List(Of XElement)
            If isTxn Then
                head.Add(New XElement("TxnID", NewID(False)))
                head.Add(New XElement("TimeCreated", stamp))
                head.Add(New XElement("TimeModified", stamp))
                head.Add(New XElement("EditSequence", EditSequence(now)))
                head.Add(New XElement("TxnNumber", (Root.Elements(rec.Name).Count() + 1).ToString(Inv)))
                If rec.Element("TxnDate") Is Nothing Then head.Add(New XElement("TxnDate", now.ToString("yyyy-MM-dd", Inv)))
                ExpandGroups(rec)
                For Each l In rec.Descendants().Where(Function(e) e.Name.LocalName.EndsWith("LineRet") OrElse e.Name.LocalName.EndsWith("LineGroupRet")).ToList()
                    l.AddFirst(New XElement("TxnLineID", NewID(False)))
                Next
                Totals(rec)
                Defaults(rec)
            Else
                Dim name = rec.Element("Name")?.Value
                If String.IsNullOrEmpty(name) Then
                    SetStatus(rs, 3040, "Error", "There is a missing element: ""Name"".")
                    Return
                End If
                Dim fullName = name
                Dim parent = rec.Element("ParentRef")?.Element("FullName")?.Value
                If parent IsNot Nothing Then fullName = parent & ":" & name
                ' Names are checked only against records with the same element name, so a
                ' CustomerRet may share a name with a VendorRet, or an ItemServiceRet with an
                ' ItemNonInventoryRet. QuickBooks Desktop rejects a name already used anywhere
                ' among customers, vendors, employees and other names, and anywhere among the item
                ' kinds.
                If Root.Elements(rec.Name).Any(Function(e) Ci(RecName(e), fullName)) Then
                    SetStatus(rs, 3100, "Error", "The name """ & fullName & """ of the list element is already in use.")
                    Return
                End If
                head.Add(New XElement("ListID", NewID(True)))
                head.Add(New XElement("TimeCreated", stamp))
                head.Add(New XElement("TimeModified", stamp))
                head.Add(New XElement("EditSequence", EditSequence(now)))
                rec.Element("Name").AddAfterSelf(New XElement("FullName", fullName))
                If rec.Element("IsActive") Is Nothing Then head.Add(New XElement("IsActive", "true"))
                head.Add(New XElement("Sublevel", fullName.Count(Function(c) c = ":"c).ToString(Inv)))
            End If
            rec.AddFirst(head)
            ApplyPayments(rec)

            Dim last = Root.Elements(rec.Name).LastOrDefault()
            If last IsNot Nothing Then last.AddAfterSelf(rec) Else Root.Add(rec)
            Changed = True
            rs.Add(New XElement(rec))
            SetStatus(rs, 0, "Info", "Status OK")
        End Sub

        ''' <summary>The flags QuickBooks always returns on a stored transaction and its lines, when the add left them out.</summary>
        Private Shared ReadOnly FlagDefaults As String(,) = {
            {"InvoiceRet", "IsPending", "false"}, {"InvoiceRet", "IsFinanceCharge", "false"}, {"SalesReceiptRet", "IsPending", "false"},
            {"CreditMemoRet", "IsPending", "false"}, {"SalesOrderRet", "IsManuallyClosed", "false"}, {"SalesOrderRet", "IsFullyInvoiced", "false"},
            {"SalesOrderLineRet", "IsManuallyClosed", "false"}, {"SalesOrderLineRet", "Invoiced", "0"}, {"LineGroupRet", "IsPrintItemsInGroup", "false"}}

        Private Shared Sub Defaults(rec As XElement)
            For Each e In {rec}.Concat(rec.Descendants())
                For i = 0 To FlagDefaults.GetLength(0) - 1
                    If e.Name.LocalName.EndsWith(FlagDefaults(i, 0)) AndAlso e.Element(FlagDefaults(i, 1)) Is Nothing Then e.Add(New XElement(FlagDefaults(i, 1), FlagDefaults(i, 2)))
                Next
            Next
        End Sub

        ''' <summary>A payment's amounts applied to transactions come off their BalanceRemaining and add to their AppliedAmount.</summary>
        Private Sub ApplyPayments(rec As XElement)
            For Each a In rec.Elements("AppliedToTxnRet")
                Dim amount = a.Element("PaymentAmount")
                If amount Is Nothing Then Continue For
                Dim paid = Decimal.Parse(amount.Value, Inv)
                Dim txn = Root.Elements().First(Function(e) e.Element("TxnID")?.Value = a.Element("TxnID").Value)
                Dim balance = txn.Element("BalanceRemaining")
                If balance IsNot Nothing Then balance.Value = (Decimal.Parse(balance.Value, Inv) - paid).ToString("0.00", Inv)
                Dim applied = If(txn.Element("AppliedAmount")?.Value, "0")
                txn.SetElementValue("AppliedAmount", (Decimal.Parse(applied, Inv) - paid).ToString("0.00", Inv))
                txn.SetElementValue("TimeModified", rec.Element("TimeModified").Value)
            Next
        End Sub

        ''' <summary>A group line gets the group item's component lines, priced at each item's SalesPrice.</summary>
        Private Sub ExpandGroups(rec As XElement)
            For Each g In rec.Elements().Where(Function(e) e.Name.LocalName.EndsWith("LineGroupRet")).ToList()
                Dim lineName = g.Name.LocalName.Replace("LineGroupRet", "LineRet")
                Dim groupID = g.Element("ItemGroupRef")?.Element("ListID")?.Value
                Dim group = Root.Elements("ItemGroupRet").FirstOrDefault(Function(e) e.Element("ListID")?.Value = groupID)
                If group Is Nothing OrElse g.Element(lineName) IsNot Nothing Then Continue For
                Dim times = If(g.Element("Quantity") Is Nothing, 1D, Decimal.Parse(g.Element("Quantity").Value, Inv))
                For Each part In group.Elements("ItemLineRet")
                    Dim itemID = part.Element("ItemRef")?.Element("ListID")?.Value
                    Dim item = Root.Elements().FirstOrDefault(Function(e) e.Name.LocalName.StartsWith("Item") AndAlso e.Element("ListID")?.Value = itemID)
                    Dim line As New XElement(lineName, New XElement(part.Element("ItemRef")))
                    If item?.Element("SalesDesc") IsNot Nothing Then line.Add(New XElement("Desc", item.Element("SalesDesc").Value))
                    line.Add(New XElement("Quantity", (Decimal.Parse(If(part.Element("Quantity")?.Value, "1"), Inv) * times).ToString(Inv)))
                    If item?.Element("SalesPrice") IsNot Nothing Then line.Add(New XElement("Rate", item.Element("SalesPrice").Value))
                    g.Add(line)
                Next
            Next
        End Sub

        ''' <summary>An add request as its Ret: ...Add names become ...Ret, DataExt becomes DataExtRet, unset parts go.</summary>
        Private Shared Function ToRet(el As XElement, name As String) As XElement
            Dim r As New XElement(name)
            For Each c In el.Elements()
                Dim n = c.Name.LocalName
                If n.StartsWith("OR") Then Continue For
                If n.EndsWith("Add") Then n = n.Substring(0, n.Length - 3) & "Ret"
                If n = "DataExt" Then n = "DataExtRet"
                If c.HasElements Then
                    Dim sub_ = ToRet(c, n)
                    If sub_.HasElements Then r.Add(sub_)
                ElseIf c.Value <> "" Then
                    r.Add(New XElement(n, c.Value))
                End If
            Next
            Return r
        End Function

        ''' <summary>Line amounts (quantity times rate), group totals, and the transaction's subtotal.</summary>
        Private Shared Sub Totals(rec As XElement)
            Dim amount = Function(l As XElement) As Decimal
                             Dim a = l.Element("Amount")
                             If a Is Nothing Then
                                 Dim q = l.Element("Quantity"), r = l.Element("Rate")
                                 If q Is Nothing OrElse r Is Nothing Then Return 0D
                                 a = New XElement("Amount", (Decimal.Parse(q.Value, Inv) * Decimal.Parse(r.Value, Inv)).ToString("0.00", Inv))
                                 l.Add(a)
                             End If
                             Return Decimal.Parse(a.Value, Inv)
                         End Function
            Dim total = 0D
            For Each l In rec.Elements()
                If l.Name.LocalName.EndsWith("LineGroupRet") Then
                    Dim g = l.Elements().Where(Function(e) e.Name.LocalName.EndsWith("LineRet")).Sum(amount)
                    l.SetElementValue("TotalAmount", g.ToString("0.00", Inv))
                    total += g
                ElseIf l.Name.LocalName.EndsWith("LineRet") Then
                    total += amount(l)
                End If
            Next
            If rec.Name.LocalName = "ReceivePaymentRet" Then Return
            Dim text = total.ToString("0.00", Inv)
            rec.SetElementValue("Subtotal", text)
            ' No sales tax is computed, so TotalAmount, BalanceRemaining and CreditRemaining all
            ' equal the line Subtotal. QuickBooks Desktop adds the sales tax to a transaction's
            ' total.
            rec.SetElementValue("TotalAmount", text)
            If rec.Name.LocalName = "InvoiceRet" Then rec.SetElementValue("BalanceRemaining", text)
            If rec.Name.LocalName = "CreditMemoRet" Then rec.SetElementValue("CreditRemaining", text)
        End Sub

        ''' <summary>
        ''' Checks a Ref against the company's records of its kind and completes its ListID and
        ''' FullName; gives the error message when the record does not exist. Refs to lists the
        ''' company file does not keep (accounts, classes, templates, ...) stay as given.
        ''' </summary>
        Private Function ResolveRef(r As XElement, addKind As String) As String
            Dim x = r.Name.LocalName.Substring(0, r.Name.LocalName.Length - 3)
            Dim names As String()
            If x = "Customer" OrElse (x = "Parent" AndAlso addKind = "Customer") Then
                names = {"CustomerRet"}
            ElseIf x = "Item" Then
                names = QBNode.OrBranches(QBNode.QBType("IORItemRet"))
            ElseIf x = "Terms" Then
                names = QBNode.OrBranches(QBNode.QBType("IORTermsRet"))
            ElseIf x = "ItemSalesTax" Then
                names = {"ItemSalesTaxRet", "ItemSalesTaxGroupRet"}
            Else
                names = {x & "Ret"}
                ' When the company file holds no records of this Ref's kind, for example an
                ' AccountRef or ClassRef, the reference is accepted unchecked and left as given.
                ' QuickBooks Desktop rejects a reference to a record that does not exist in its
                ' list.
                If Not Root.Elements().Any(Function(e) names.Contains(e.Name.LocalName)) Then Return Nothing
            End If
            Dim id = r.Element("ListID")?.Value
            Dim fullName = r.Element("FullName")?.Value
            If id Is Nothing AndAlso fullName Is Nothing Then Return Nothing
            Dim target = Root.Elements().FirstOrDefault(Function(e) names.Contains(e.Name.LocalName) AndAlso
                                                           If(id IsNot Nothing, e.Element("ListID")?.Value = id, Ci(RecName(e), fullName)))
            If target Is Nothing Then
                Dim what = System.Text.RegularExpressions.Regex.Replace(x, "(?<=[a-z])(?=[A-Z])", " ").ToLowerInvariant()
                Return "There is an invalid reference to QuickBooks " & what & " """ & If(id, fullName) & """ in the " &
                       System.Text.RegularExpressions.Regex.Replace(addKind, "(?<=[a-z])(?=[A-Z])", " ") &
                       ".  QuickBooks error message: Invalid argument.  The specified record does not exist in the list."
            End If
            r.SetElementValue("ListID", target.Element("ListID")?.Value)
            r.SetElementValue("FullName", RecName(target))
            Return Nothing
        End Function

        ''' <summary>A new ID: "XXXXXXXX-nnnnnnnnnn" for lists, a shorter hex part for transactions.</summary>
        Private Function NewID(isList As Boolean) As String
            If LastID = 0 Then
                For Each e In Root.Descendants().Where(Function(d) d.Name.LocalName = "ListID" OrElse d.Name.LocalName = "TxnID" OrElse d.Name.LocalName = "TxnLineID")
                    Dim n As Long
                    If Long.TryParse(e.Value.Split("-"c)(0), NumberStyles.HexNumber, Inv, n) AndAlso n > LastID Then LastID = n
                Next
            End If
            LastID += 1
            Dim seconds = CLng((Date.UtcNow - New Date(1970, 1, 1)).TotalSeconds).ToString("0000000000", Inv)
            Return If(isList, LastID.ToString("X8", Inv), LastID.ToString("X", Inv)) & "-" & seconds
        End Function

        Private LastID As Long

        Private Shared Function EditSequence(d As Date) As String
            Return CLng((d.ToUniversalTime() - New Date(1970, 1, 1)).TotalSeconds).ToString(Inv)
        End Function

        ' ---- custom fields ----

        ''' <summary>DataExtAdd and DataExtMod: set the custom field on its owner (by TxnID, TxnLineID or ListID).</summary>
        Private Sub DoDataExt(rq As XElement, rs As XElement)
            Dim ownerID = If(rq.Element("OwnerID")?.Value, "0")
            Dim fieldName = rq.Element("DataExtName")?.Value
            Dim value = If(rq.Element("DataExtValue")?.Value, "")
            Dim txnID = rq.Descendants("TxnID").FirstOrDefault()?.Value
            Dim lineID = rq.Descendants("TxnLineID").FirstOrDefault()?.Value
            Dim listID = rq.Descendants("ListID").FirstOrDefault()?.Value

            Dim owner As XElement
            Dim key As String
            If txnID IsNot Nothing Then
                key = txnID
                owner = Root.Elements().FirstOrDefault(Function(e) e.Element("TxnID")?.Value = txnID)
            ElseIf listID IsNot Nothing Then
                key = listID
                owner = Root.Elements().FirstOrDefault(Function(e) e.Element("ListID")?.Value = listID)
            Else
                key = "Company"
                owner = Root.Element("CompanyRet")
            End If
            If owner IsNot Nothing AndAlso Not String.IsNullOrEmpty(lineID) Then
                key = lineID
                owner = owner.Descendants("TxnLineID").FirstOrDefault(Function(e) e.Value = lineID)?.Parent
            End If
            If owner Is Nothing Then
                SetStatus(rs, 3120, "Error", "Object """ & key & """ specified in the request cannot be found.")
                Return
            End If
            Dim def = Root.Elements("DataExtDefRet").FirstOrDefault(Function(d) If(d.Element("OwnerID")?.Value, "0") = ownerID AndAlso Ci(d.Element("DataExtName")?.Value, fieldName))
            If def Is Nothing Then
                SetStatus(rs, 3120, "Error", "Object """ & fieldName & """ specified in the request cannot be found.")
                Return
            End If

            Dim ext = owner.Elements("DataExtRet").FirstOrDefault(Function(d) If(d.Element("OwnerID")?.Value, "0") = ownerID AndAlso Ci(d.Element("DataExtName")?.Value, fieldName))
            If ext Is Nothing Then
                ext = New XElement("DataExtRet")
                owner.Add(ext)
            End If
            ext.ReplaceNodes(New XElement("OwnerID", ownerID),
                             New XElement("DataExtName", def.Element("DataExtName").Value),
                             New XElement("DataExtType", If(def.Element("DataExtType")?.Value, "STR255TYPE")),
                             New XElement("DataExtValue", value))
            Changed = True
            rs.Add(New XElement(ext))
            SetStatus(rs, 0, "Info", "Status OK")
        End Sub
    End Class
End Namespace
