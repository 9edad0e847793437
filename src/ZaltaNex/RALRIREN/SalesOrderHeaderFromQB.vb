' Holds one sales-order header record as a data contract, with identity, timestamps, reference
' numbers, billing and shipping addresses, totals and status, so that DataContractSerializer can
' exchange it under the contract name and namespace given on the class. Each value sits in a
' private backing field and is reached through a property. Those properties serialize in a fixed
' element order and raise PropertyChanged only when a value actually changes. Members the other
' side sends that this type does not declare are kept in ExtensionData, so they are written back
' out on re-serialization. SalesOrderInfoFromQB is registered as a known type, so an instance of
' it may appear on the wire where this contract is expected.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesOrderHeaderFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SalesOrderInfoFromQB))>  _
    Partial Public Class SalesOrderHeaderFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of formatter-based serialization, which the Serializable attribute would
        ''' otherwise apply to every field. DataContractSerializer fills and reads this field
        ''' through the ExtensionData property instead, and only when IExtensibleDataObject
        ''' round-tripping is in play.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter stream that lacks this field still deserialize, leaving
        ''' the field at its type default. That gives 0 for this Integer, so a missing CompanyID
        ''' cannot be told apart from a real 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' A plain Date rather than Nullable, so an absent CreatedDT comes through as Date.MinValue
        ''' instead of Nothing. Any code checking for "not set" has to compare against that value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        ''' <summary>
        ''' Like CreatedDTField, this defaults to Date.MinValue when nothing is supplied.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        ''' <summary>
        ''' Nullable, so Nothing is a distinct state from any real date. Whether a header counts as
        ''' deleted rests on HasValue here, not on a sentinel date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PONumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DueDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FOBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodRefFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToAddr1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToAddr2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToAddr3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToAddr4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToAddr5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToStateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToCountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillToNoteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToAddr5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToStateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToCountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipToNoteField As String
        
        ''' <summary>
        ''' The three amount fields are Nullable(Of Decimal), so a missing total stays Nothing
        ''' rather than becoming 0D. Arithmetic on them propagates Nothing unless callers test
        ''' HasValue first.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubTotalField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxTotalField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalAmountField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' A three-state flag: True, False, or Nothing when the value was never supplied. Treat
        ''' Nothing separately from False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsManuallyClosedField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFullyInvoicedField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerMessageFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OtherField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        ''' <summary>
        ''' Integer, so like CompanyIDField it reads as 0 when absent from the incoming data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SOHFQB_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassFullNameField As String
        
        ''' <summary>
        ''' Hidden from property grids and designers; this member is serializer plumbing, not order
        ''' data.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns whatever the serializer stored for unrecognised elements, or Nothing if
                ' none arrived.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike every data property below, this setter raises no PropertyChanged. The
                ' serializer assigns it during deserialization and UI bindings have no interest in
                ' it.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without an Order, this member is written before all ordered members. Among unordered
        ''' members the sequence is alphabetical, so CompanyID is emitted ahead of TxnID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                ' Integer is a value type, so callers get a copy and cannot change the field
                ' through it.
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares by value. Assigning the current value again, e.g. 7 over
                ' 7, skips both the store and the notification.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    ' Raised after the field is stored, so a handler that reads CompanyID already
                    ' sees the new value.
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Also unordered, so it sorts alphabetically with CompanyID and lands in the second
        ''' position on the wire, ahead of Order 2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TxnID() As String
            Get
                ' Strings are immutable, so handing out the stored reference cannot let a caller
                ' alter the field.
                Return Me.TxnIDField
            End Get
            Set
                ' String setters compare references, not text. If the field holds "A100" and a
                ' separately built string "A100" is assigned, the two are different objects, so
                ' the field is replaced and PropertyChanged fires even though the text is the
                ' same. Nothing over Nothing, or the very same instance, raises nothing.
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> true) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members follow the unordered ones in ascending Order; no member uses Order 1, so
        ''' numbering here begins at 2. On read, DataContractSerializer expects elements in this
        ''' sequence, and an element arriving out of sequence is treated as unknown and lands in
        ''' ExtensionData instead of this property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CustomerListID() As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3. Changing an Order value changes the element sequence the other side must
        ''' produce and accept.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares ticks and ignores Kind. Assigning the same instant marked
                ' Utc over one marked Local counts as no change, so the old Kind is kept and no
                ' event is raised.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same default and comparison rules as CreatedDT.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ModifiedDT() As Date
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 5. Nullable, so the wire element may be omitted or nil and the property stays
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable.Equals treats two Nothings as equal and Nothing versus any date as
                ' unequal. Clearing a set DeletedDT to Nothing therefore raises PropertyChanged,
                ' while clearing an already empty one does not.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 6 and 7 cover the two nullable timestamps named with CISM. They follow the same
        ''' Nothing and tick-only equality rules as DeletedDT.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' A date that differs only in Kind from the stored one is ignored here, as in
                ' CreatedDT.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Same tick-based comparison. Setting a value equal to CreatedInCISMDT raises
                ' nothing on this property; the two fields are independent.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 8. Held as a String, so its content is whatever text arrived; no parsing or
        ''' validation happens here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property TxnNumber() As String
            Get
                Return Me.TxnNumberField
            End Get
            Set
                ' Reference comparison again. Code that re-reads the same text from a new source
                ' triggers a notification on each assignment.
                If (Object.ReferenceEquals(Me.TxnNumberField, value) <> true) Then
                    Me.TxnNumberField = value
                    Me.RaisePropertyChanged("TxnNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 9. Nullable, so an order without a transaction date reads as Nothing rather than
        ''' Date.MinValue, unlike CreatedDT.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                If (Me.TxnDateField.Equals(value) <> true) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10. Like every string member here, it accepts Nothing and empty text without
        ''' complaint.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property RefNumber() As String
            Get
                Return Me.RefNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RefNumberField, value) <> true) Then
                    Me.RefNumberField = value
                    Me.RaisePropertyChanged("RefNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 11.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property PONumber() As String
            Get
                Return Me.PONumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PONumberField, value) <> true) Then
                    Me.PONumberField = value
                    Me.RaisePropertyChanged("PONumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 12 and 13 hold a list ID and full name side by side. The setters never keep them
        ''' in step, so updating one leaves the other untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property TermsRefListID() As String
            Get
                Return Me.TermsRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefListIDField, value) <> true) Then
                    Me.TermsRefListIDField = value
                    Me.RaisePropertyChanged("TermsRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property TermsRefFullName() As String
            Get
                Return Me.TermsRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefFullNameField, value) <> true) Then
                    Me.TermsRefFullNameField = value
                    Me.RaisePropertyChanged("TermsRefFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 14. DueDate is stored as given; nothing derives it from TxnDate or the terms
        ''' fields.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property DueDate() As System.Nullable(Of Date)
            Get
                Return Me.DueDateField
            End Get
            Set
                If (Me.DueDateField.Equals(value) <> true) Then
                    Me.DueDateField = value
                    Me.RaisePropertyChanged("DueDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 15 and 16 form another ID/name pair that is set independently.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property SalesRepRefListID() As String
            Get
                Return Me.SalesRepRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepRefListIDField, value) <> true) Then
                    Me.SalesRepRefListIDField = value
                    Me.RaisePropertyChanged("SalesRepRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property SalesRepRefFullName() As String
            Get
                Return Me.SalesRepRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepRefFullNameField, value) <> true) Then
                    Me.SalesRepRefFullNameField = value
                    Me.RaisePropertyChanged("SalesRepRefFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 17.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property FOB() As String
            Get
                Return Me.FOBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FOBField, value) <> true) Then
                    Me.FOBField = value
                    Me.RaisePropertyChanged("FOB")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 18. Nullable, with the same equality rules as the other optional dates.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property ShipDate() As System.Nullable(Of Date)
            Get
                Return Me.ShipDateField
            End Get
            Set
                If (Me.ShipDateField.Equals(value) <> true) Then
                    Me.ShipDateField = value
                    Me.RaisePropertyChanged("ShipDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 19 and 20 form another independently set ID/name pair.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property ShipMethodRefListID() As String
            Get
                Return Me.ShipMethodRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefListIDField, value) <> true) Then
                    Me.ShipMethodRefListIDField = value
                    Me.RaisePropertyChanged("ShipMethodRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property ShipMethodRefFullName() As String
            Get
                Return Me.ShipMethodRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefFullNameField, value) <> true) Then
                    Me.ShipMethodRefFullNameField = value
                    Me.RaisePropertyChanged("ShipMethodRefFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 21 to 30 are the bill-to block: five address lines, city, state, postal code,
        ''' country and note, each an independent string. Inserting a member inside this range means
        ''' renumbering the ones after it and the peer contract with them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property BillToAddr1() As String
            Get
                Return Me.BillToAddr1Field
            End Get
            Set
                ' Same reference-equality rule as TxnID. Copying a whole address from another
                ' object assigns the same instances, so no events fire for lines that did not
                ' change.
                If (Object.ReferenceEquals(Me.BillToAddr1Field, value) <> true) Then
                    Me.BillToAddr1Field = value
                    Me.RaisePropertyChanged("BillToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property BillToAddr2() As String
            Get
                Return Me.BillToAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr2Field, value) <> true) Then
                    Me.BillToAddr2Field = value
                    Me.RaisePropertyChanged("BillToAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property BillToAddr3() As String
            Get
                Return Me.BillToAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr3Field, value) <> true) Then
                    Me.BillToAddr3Field = value
                    Me.RaisePropertyChanged("BillToAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property BillToAddr4() As String
            Get
                Return Me.BillToAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr4Field, value) <> true) Then
                    Me.BillToAddr4Field = value
                    Me.RaisePropertyChanged("BillToAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property BillToAddr5() As String
            Get
                Return Me.BillToAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr5Field, value) <> true) Then
                    Me.BillToAddr5Field = value
                    Me.RaisePropertyChanged("BillToAddr5")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 26. City, state and postal code are free text; nothing here checks that they fit
        ''' the address lines.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property BillToCity() As String
            Get
                Return Me.BillToCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToCityField, value) <> true) Then
                    Me.BillToCityField = value
                    Me.RaisePropertyChanged("BillToCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property BillToState() As String
            Get
                Return Me.BillToStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToStateField, value) <> true) Then
                    Me.BillToStateField = value
                    Me.RaisePropertyChanged("BillToState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property BillToPostalCode() As String
            Get
                Return Me.BillToPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToPostalCodeField, value) <> true) Then
                    Me.BillToPostalCodeField = value
                    Me.RaisePropertyChanged("BillToPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property BillToCountry() As String
            Get
                Return Me.BillToCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToCountryField, value) <> true) Then
                    Me.BillToCountryField = value
                    Me.RaisePropertyChanged("BillToCountry")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 30, the last bill-to member. The ship-to block begins right after it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property BillToNote() As String
            Get
                Return Me.BillToNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToNoteField, value) <> true) Then
                    Me.BillToNoteField = value
                    Me.RaisePropertyChanged("BillToNote")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 31 to 40 mirror the bill-to block for the ship-to address, with the same field
        ''' layout and the same setter behaviour.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property ShipToAddr1() As String
            Get
                Return Me.ShipToAddr1Field
            End Get
            Set
                ' As with the bill-to lines, there is no link between the two addresses; setting a
                ' ship-to line never copies from or to billing.
                If (Object.ReferenceEquals(Me.ShipToAddr1Field, value) <> true) Then
                    Me.ShipToAddr1Field = value
                    Me.RaisePropertyChanged("ShipToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property ShipToAddr2() As String
            Get
                Return Me.ShipToAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr2Field, value) <> true) Then
                    Me.ShipToAddr2Field = value
                    Me.RaisePropertyChanged("ShipToAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property ShipToAddr3() As String
            Get
                Return Me.ShipToAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr3Field, value) <> true) Then
                    Me.ShipToAddr3Field = value
                    Me.RaisePropertyChanged("ShipToAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
        Public Property ShipToAddr4() As String
            Get
                Return Me.ShipToAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr4Field, value) <> true) Then
                    Me.ShipToAddr4Field = value
                    Me.RaisePropertyChanged("ShipToAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
        Public Property ShipToAddr5() As String
            Get
                Return Me.ShipToAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr5Field, value) <> true) Then
                    Me.ShipToAddr5Field = value
                    Me.RaisePropertyChanged("ShipToAddr5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property ShipToCity() As String
            Get
                Return Me.ShipToCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCityField, value) <> true) Then
                    Me.ShipToCityField = value
                    Me.RaisePropertyChanged("ShipToCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property ShipToState() As String
            Get
                Return Me.ShipToStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToStateField, value) <> true) Then
                    Me.ShipToStateField = value
                    Me.RaisePropertyChanged("ShipToState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property ShipToPostalCode() As String
            Get
                Return Me.ShipToPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToPostalCodeField, value) <> true) Then
                    Me.ShipToPostalCodeField = value
                    Me.RaisePropertyChanged("ShipToPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property ShipToCountry() As String
            Get
                Return Me.ShipToCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCountryField, value) <> true) Then
                    Me.ShipToCountryField = value
                    Me.RaisePropertyChanged("ShipToCountry")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 40 ends the ship-to block.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property ShipToNote() As String
            Get
                Return Me.ShipToNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToNoteField, value) <> true) Then
                    Me.ShipToNoteField = value
                    Me.RaisePropertyChanged("ShipToNote")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 41. Decimal keeps its scale, but the setter compares by value, as noted below.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property SubTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.SubTotalField
            End Get
            Set
                ' Decimal.Equals compares numeric value, not scale. If the field holds 10.5 and
                ' 10.50 is assigned, they count as equal, so the field keeps 10.5 and no event
                ' fires.
                If (Me.SubTotalField.Equals(value) <> true) Then
                    Me.SubTotalField = value
                    Me.RaisePropertyChanged("SubTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 42. Set independently of SubTotal.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
        Public Property SalesTaxTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.SalesTaxTotalField
            End Get
            Set
                If (Me.SalesTaxTotalField.Equals(value) <> true) Then
                    Me.SalesTaxTotalField = value
                    Me.RaisePropertyChanged("SalesTaxTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 43. Each setter touches only its own field, so TotalAmount is never recomputed
        ''' from SubTotal and SalesTaxTotal. Callers that change one must set the others themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property TotalAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.TotalAmountField
            End Get
            Set
                ' Nothing to 0D counts as a change and raises the event; 0D to 0.00D does not.
                If (Me.TotalAmountField.Equals(value) <> true) Then
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 44.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
        Public Property IsManuallyClosed() As System.Nullable(Of Boolean)
            Get
                Return Me.IsManuallyClosedField
            End Get
            Set
                ' Boxed comparison of Nullable(Of Boolean). A move from Nothing to False raises
                ' PropertyChanged, because Nothing and False are unequal.
                If (Me.IsManuallyClosedField.Equals(value) <> true) Then
                    Me.IsManuallyClosedField = value
                    Me.RaisePropertyChanged("IsManuallyClosed")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 45, with the same three-state behaviour as IsManuallyClosed.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property IsFullyInvoiced() As System.Nullable(Of Boolean)
            Get
                Return Me.IsFullyInvoicedField
            End Get
            Set
                If (Me.IsFullyInvoicedField.Equals(value) <> true) Then
                    Me.IsFullyInvoicedField = value
                    Me.RaisePropertyChanged("IsFullyInvoiced")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 46. Only a full name is carried here, with no matching list ID field.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
        Public Property CustomerMessageFullName() As String
            Get
                Return Me.CustomerMessageFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerMessageFullNameField, value) <> true) Then
                    Me.CustomerMessageFullNameField = value
                    Me.RaisePropertyChanged("CustomerMessageFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 47 and 48 are free-form text with no length or content checks in this class.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
        Public Property Memo() As String
            Get
                Return Me.MemoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MemoField, value) <> true) Then
                    Me.MemoField = value
                    Me.RaisePropertyChanged("Memo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
        Public Property Other() As String
            Get
                Return Me.OtherField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OtherField, value) <> true) Then
                    Me.OtherField = value
                    Me.RaisePropertyChanged("Other")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 49. Status is plain text, so comparisons elsewhere depend on exact spelling and
        ''' case.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
        Public Property Status() As String
            Get
                Return Me.StatusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusField, value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 50. Integer, so an absent value reads as 0 and a change check uses value equality,
        ''' as in CompanyID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
        Public Property SOHFQB_ID() As Integer
            Get
                Return Me.SOHFQB_IDField
            End Get
            Set
                ' Assigning 0 to a freshly deserialized instance that never received this element
                ' raises nothing, since the field already holds 0.
                If (Me.SOHFQB_IDField.Equals(value) <> true) Then
                    Me.SOHFQB_IDField = value
                    Me.RaisePropertyChanged("SOHFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 51 and 52 are the last pair on the wire. A new member added after them needs an
        ''' Order above 52 to keep the existing sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)>  _
        Public Property ClassListID() As String
            Get
                Return Me.ClassListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassListIDField, value) <> true) Then
                    Me.ClassListIDField = value
                    Me.RaisePropertyChanged("ClassListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 52, the final element in serialized output.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=52)>  _
        Public Property ClassFullName() As String
            Get
                Return Me.ClassFullNameField
            End Get
            Set
                ' This closes the compare-assign-notify pattern that every data property in the
                ' class follows.
                If (Object.ReferenceEquals(Me.ClassFullNameField, value) <> true) Then
                    Me.ClassFullNameField = value
                    Me.RaisePropertyChanged("ClassFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers are invoked synchronously on whichever thread runs the setter. Bindings that
        ''' update UI therefore need setters called on the UI thread.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so other parts of this partial class, or derived types, can raise
        ''' notifications. The name passed must match the property name exactly, and renaming a
        ''' property means updating its string too.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached. A freshly deserialized object
            ' therefore raises no exceptions while its setters run, and passing Me lets handlers
            ' tell which instance changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
