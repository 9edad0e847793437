' Holds one sales transaction header record as a serializable data contract and reports each field
' change to listeners. Every public property pairs with one private backing field, and every
' setter follows the same path: compare the incoming value with the stored one, assign it only if
' it differs, then call RaisePropertyChanged with the property's own name. ExtensionData keeps any
' elements that the contract does not know about, so that they survive a read-then-write round
' trip. No setter touches any other field, so related values such as totals or addresses are never
' kept consistent by this class.
Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The data contract name and namespace fix the XML element and namespace the serializer reads
    ''' and writes, so renaming the class alone leaves the wire format unchanged, while editing
    ''' these strings breaks peers that use the old ones. KnownType lets the serializer accept
    ''' SalesTransactionInfoFromQB instances where this type is declared. Serializable and the field
    ''' attributes below apply to formatter-based serialization, which works on fields, not
    ''' properties. DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionHeaderFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SalesTransactionInfoFromQB))>  _
    Public Class SalesTransactionHeaderFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from formatter-based serialization, so a binary copy of this object loses any
        ''' unknown contract elements captured in ExtensionData. DataContractSerializer still
        ''' round-trips them through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField on every backing field lets a formatter read an older stream that lacks a
        ''' field without throwing; the missing field keeps its type's default, for example 0 for an
        ''' Integer, Nothing for a String or a Nullable.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' CreatedDT and ModifiedDT are plain Date values and cannot be Nothing, unlike the other
        ''' date fields. An unset one holds the default Date value rather than meaning "absent", so
        ''' code that tests for a missing value has to compare against that default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        ''' <summary>
        ''' Nullable so that Nothing can stand for "no value". Its setter treats Nothing as equal
        ''' only to Nothing, which is why clearing a set value raises a change but clearing an empty
        ''' one does not.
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
        Private TxnTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsPendingField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFinanceChargeField As System.Nullable(Of Boolean)
        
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
        ''' The five money amounts are nullable Decimals stored exactly as given. No arithmetic
        ''' links them here, so each one holds whatever the caller or the serializer last assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SubTotalField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxTotalField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalAmountField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AppliedAmountField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BalanceRemainingField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerMessageFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OtherField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        ''' <summary>
        ''' An Integer that defaults to 0, so a fresh object and one whose stored value really is 0
        ''' look the same to callers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHFQB_IDField As Integer
        
        ''' <summary>
        ''' Raised by RaisePropertyChanged after a setter has stored a new value, with the
        ''' property's name in the arguments, so binding code can refresh just that property.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Part of IExtensibleDataObject: during deserialization the serializer puts elements that
        ''' match no data member here and writes them back out when the object is serialized again.
        ''' It carries no DataMember and raises no change event.
        ''' </summary>
        Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only two data members without an Order: CompanyID and TxnID. Data contract rules
        ''' place unordered members first, sorted alphabetically, so the wire order starts
        ''' CompanyID, TxnID, then the ordered members from 2 to 53. Adding Order here or renaming
        ''' either one moves its element, and a serializer expecting the old sequence would not
        ''' match it to this member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer.Equals compares values, so assigning the current value, such as 0 on a
                ' new object, stores nothing and raises no event.
                If (Me.CompanyIDField.Equals(value) <> True) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Unordered like CompanyID, and it sorts after it alphabetically, so it is the second
        ''' element on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TxnID() As String
            Get
                Return Me.TxnIDField
            End Get
            Set
                ' Strings are compared by reference, not by text. Assigning Nothing when the field
                ' is Nothing, or the very same instance, is skipped. A different instance with
                ' equal text, such as a freshly read "ABC" replacing a stored "ABC", still counts
                ' as a change, so it is stored and PropertyChanged fires. Every String property in
                ' this class follows the same rule.
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> True) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members start at 2 and rise by one up to 53. Inserting a member in the middle
        ''' means renumbering the ones after it, or using a shared number, which the serializer then
        ''' breaks by alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CustomerListID() As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> True) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date.Equals compares only the tick count and ignores Kind. Assigning a value
                ' with the same ticks but a different Kind, such as a Utc value over an equal
                ' Local one, is treated as equal, so the stored Kind stays as it was and no event
                ' fires.
                If (Me.CreatedDTField.Equals(value) <> True) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ModifiedDT() As Date
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                If (Me.ModifiedDTField.Equals(value) <> True) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable(Of Date).Equals is True when both sides are Nothing, or when both have
                ' values whose Dates are equal. So Nothing to a value, a value to Nothing, or a
                ' change of ticks raises PropertyChanged, and the same Kind-blind comparison
                ' applies as for CreatedDT.
                If (Me.DeletedDTField.Equals(value) <> True) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) <> True) Then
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
                If (Me.ModifiedInCISMDTField.Equals(value) <> True) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property TxnNumber() As String
            Get
                Return Me.TxnNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnNumberField, value) <> True) Then
                    Me.TxnNumberField = value
                    Me.RaisePropertyChanged("TxnNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable, unlike CreatedDT and ModifiedDT, so an absent transaction date stays distinct
        ''' from the default Date value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                If (Me.TxnDateField.Equals(value) <> True) Then
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property RefNumber() As String
            Get
                Return Me.RefNumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RefNumberField, value) <> True) Then
                    Me.RefNumberField = value
                    Me.RaisePropertyChanged("RefNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property TxnType() As String
            Get
                Return Me.TxnTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnTypeField, value) <> True) Then
                    Me.TxnTypeField = value
                    Me.RaisePropertyChanged("TxnType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property IsPending() As System.Nullable(Of Boolean)
            Get
                Return Me.IsPendingField
            End Get
            Set
                ' A nullable Boolean has three states: Nothing, True and False. Moving between any
                ' two of them counts as a change; Nothing to False raises an event even though
                ' False is the Boolean default.
                If (Me.IsPendingField.Equals(value) <> True) Then
                    Me.IsPendingField = value
                    Me.RaisePropertyChanged("IsPending")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property IsFinanceCharge() As System.Nullable(Of Boolean)
            Get
                Return Me.IsFinanceChargeField
            End Get
            Set
                If (Me.IsFinanceChargeField.Equals(value) <> True) Then
                    Me.IsFinanceChargeField = value
                    Me.RaisePropertyChanged("IsFinanceCharge")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property PONumber() As String
            Get
                Return Me.PONumberField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PONumberField, value) <> True) Then
                    Me.PONumberField = value
                    Me.RaisePropertyChanged("PONumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property TermsRefListID() As String
            Get
                Return Me.TermsRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefListIDField, value) <> True) Then
                    Me.TermsRefListIDField = value
                    Me.RaisePropertyChanged("TermsRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property TermsRefFullName() As String
            Get
                Return Me.TermsRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsRefFullNameField, value) <> True) Then
                    Me.TermsRefFullNameField = value
                    Me.RaisePropertyChanged("TermsRefFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property DueDate() As System.Nullable(Of Date)
            Get
                Return Me.DueDateField
            End Get
            Set
                If (Me.DueDateField.Equals(value) <> True) Then
                    Me.DueDateField = value
                    Me.RaisePropertyChanged("DueDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SalesRepRef and ShipMethodRef each come as a ListID and FullName pair stored
        ''' independently; setting one never clears or refreshes the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property SalesRepRefListID() As String
            Get
                Return Me.SalesRepRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepRefListIDField, value) <> True) Then
                    Me.SalesRepRefListIDField = value
                    Me.RaisePropertyChanged("SalesRepRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property SalesRepRefFullName() As String
            Get
                Return Me.SalesRepRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepRefFullNameField, value) <> True) Then
                    Me.SalesRepRefFullNameField = value
                    Me.RaisePropertyChanged("SalesRepRefFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property FOB() As String
            Get
                Return Me.FOBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FOBField, value) <> True) Then
                    Me.FOBField = value
                    Me.RaisePropertyChanged("FOB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property ShipDate() As System.Nullable(Of Date)
            Get
                Return Me.ShipDateField
            End Get
            Set
                If (Me.ShipDateField.Equals(value) <> True) Then
                    Me.ShipDateField = value
                    Me.RaisePropertyChanged("ShipDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property ShipMethodRefListID() As String
            Get
                Return Me.ShipMethodRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefListIDField, value) <> True) Then
                    Me.ShipMethodRefListIDField = value
                    Me.RaisePropertyChanged("ShipMethodRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property ShipMethodRefFullName() As String
            Get
                Return Me.ShipMethodRefFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipMethodRefFullNameField, value) <> True) Then
                    Me.ShipMethodRefFullNameField = value
                    Me.RaisePropertyChanged("ShipMethodRefFullName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The bill-to block runs Order 24 to 33 and the ship-to block 34 to 43, each in the same
        ''' field sequence. Each line and part is a separate string with no trimming, joining or
        ''' validation, so empty lines and Nothing are stored exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property BillToAddr1() As String
            Get
                Return Me.BillToAddr1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr1Field, value) <> True) Then
                    Me.BillToAddr1Field = value
                    Me.RaisePropertyChanged("BillToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property BillToAddr2() As String
            Get
                Return Me.BillToAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr2Field, value) <> True) Then
                    Me.BillToAddr2Field = value
                    Me.RaisePropertyChanged("BillToAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property BillToAddr3() As String
            Get
                Return Me.BillToAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr3Field, value) <> True) Then
                    Me.BillToAddr3Field = value
                    Me.RaisePropertyChanged("BillToAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property BillToAddr4() As String
            Get
                Return Me.BillToAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr4Field, value) <> True) Then
                    Me.BillToAddr4Field = value
                    Me.RaisePropertyChanged("BillToAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property BillToAddr5() As String
            Get
                Return Me.BillToAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToAddr5Field, value) <> True) Then
                    Me.BillToAddr5Field = value
                    Me.RaisePropertyChanged("BillToAddr5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property BillToCity() As String
            Get
                Return Me.BillToCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToCityField, value) <> True) Then
                    Me.BillToCityField = value
                    Me.RaisePropertyChanged("BillToCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property BillToState() As String
            Get
                Return Me.BillToStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToStateField, value) <> True) Then
                    Me.BillToStateField = value
                    Me.RaisePropertyChanged("BillToState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property BillToPostalCode() As String
            Get
                Return Me.BillToPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToPostalCodeField, value) <> True) Then
                    Me.BillToPostalCodeField = value
                    Me.RaisePropertyChanged("BillToPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property BillToCountry() As String
            Get
                Return Me.BillToCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToCountryField, value) <> True) Then
                    Me.BillToCountryField = value
                    Me.RaisePropertyChanged("BillToCountry")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property BillToNote() As String
            Get
                Return Me.BillToNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillToNoteField, value) <> True) Then
                    Me.BillToNoteField = value
                    Me.RaisePropertyChanged("BillToNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
        Public Property ShipToAddr1() As String
            Get
                Return Me.ShipToAddr1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr1Field, value) <> True) Then
                    Me.ShipToAddr1Field = value
                    Me.RaisePropertyChanged("ShipToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
        Public Property ShipToAddr2() As String
            Get
                Return Me.ShipToAddr2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr2Field, value) <> True) Then
                    Me.ShipToAddr2Field = value
                    Me.RaisePropertyChanged("ShipToAddr2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property ShipToAddr3() As String
            Get
                Return Me.ShipToAddr3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr3Field, value) <> True) Then
                    Me.ShipToAddr3Field = value
                    Me.RaisePropertyChanged("ShipToAddr3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property ShipToAddr4() As String
            Get
                Return Me.ShipToAddr4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr4Field, value) <> True) Then
                    Me.ShipToAddr4Field = value
                    Me.RaisePropertyChanged("ShipToAddr4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property ShipToAddr5() As String
            Get
                Return Me.ShipToAddr5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr5Field, value) <> True) Then
                    Me.ShipToAddr5Field = value
                    Me.RaisePropertyChanged("ShipToAddr5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property ShipToCity() As String
            Get
                Return Me.ShipToCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCityField, value) <> True) Then
                    Me.ShipToCityField = value
                    Me.RaisePropertyChanged("ShipToCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property ShipToState() As String
            Get
                Return Me.ShipToStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToStateField, value) <> True) Then
                    Me.ShipToStateField = value
                    Me.RaisePropertyChanged("ShipToState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property ShipToPostalCode() As String
            Get
                Return Me.ShipToPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToPostalCodeField, value) <> True) Then
                    Me.ShipToPostalCodeField = value
                    Me.RaisePropertyChanged("ShipToPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
        Public Property ShipToCountry() As String
            Get
                Return Me.ShipToCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToCountryField, value) <> True) Then
                    Me.ShipToCountryField = value
                    Me.RaisePropertyChanged("ShipToCountry")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property ShipToNote() As String
            Get
                Return Me.ShipToNoteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToNoteField, value) <> True) Then
                    Me.ShipToNoteField = value
                    Me.RaisePropertyChanged("ShipToNote")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
        Public Property SubTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.SubTotalField
            End Get
            Set
                ' Decimal equality ignores scale: with 1.0 stored, assigning 1.00 compares equal,
                ' so the field keeps 1.0 and no event fires. A caller that relies on trailing
                ' zeros for display will not see a scale-only change take effect. The same holds
                ' for every Decimal amount below.
                If (Me.SubTotalField.Equals(value) <> True) Then
                    Me.SubTotalField = value
                    Me.RaisePropertyChanged("SubTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property SalesTaxTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.SalesTaxTotalField
            End Get
            Set
                If (Me.SalesTaxTotalField.Equals(value) <> True) Then
                    Me.SalesTaxTotalField = value
                    Me.RaisePropertyChanged("SalesTaxTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept apart from SubTotal and SalesTaxTotal: changing either of those does not recompute
        ''' this value or raise a TotalAmount event. The same holds for AppliedAmount and
        ''' BalanceRemaining.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
        Public Property TotalAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.TotalAmountField
            End Get
            Set
                If (Me.TotalAmountField.Equals(value) <> True) Then
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
        Public Property AppliedAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.AppliedAmountField
            End Get
            Set
                If (Me.AppliedAmountField.Equals(value) <> True) Then
                    Me.AppliedAmountField = value
                    Me.RaisePropertyChanged("AppliedAmount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
        Public Property BalanceRemaining() As System.Nullable(Of Decimal)
            Get
                Return Me.BalanceRemainingField
            End Get
            Set
                If (Me.BalanceRemainingField.Equals(value) <> True) Then
                    Me.BalanceRemainingField = value
                    Me.RaisePropertyChanged("BalanceRemaining")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
        Public Property CustomerMessageFullName() As String
            Get
                Return Me.CustomerMessageFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerMessageFullNameField, value) <> True) Then
                    Me.CustomerMessageFullNameField = value
                    Me.RaisePropertyChanged("CustomerMessageFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
        Public Property Memo() As String
            Get
                Return Me.MemoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MemoField, value) <> True) Then
                    Me.MemoField = value
                    Me.RaisePropertyChanged("Memo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)>  _
        Public Property Other() As String
            Get
                Return Me.OtherField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OtherField, value) <> True) Then
                    Me.OtherField = value
                    Me.RaisePropertyChanged("Other")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A free-form string with no allowed set of values enforced here; any text, empty text or
        ''' Nothing is accepted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=52)>  _
        Public Property Status() As String
            Get
                Return Me.StatusField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusField, value) <> True) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Has the highest Order, 53, so it is the last element on the wire; a new member needs an
        ''' Order above 53 to follow it without moving it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=53)>  _
        Public Property STHFQB_ID() As Integer
            Get
                Return Me.STHFQB_IDField
            End Get
            Set
                If (Me.STHFQB_IDField.Equals(value) <> True) Then
                    Me.STHFQB_IDField = value
                    Me.RaisePropertyChanged("STHFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Protected, so subclasses can report changes the same way. The name passed must match the
        ''' property name exactly, because listeners match on that string; a typo in one setter
        ''' silently stops updates for that property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so no null
            ' check is needed. Handlers run on the thread that called the setter, after the field
            ' is assigned, so they read the new value.
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
