Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionHeaderChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Serializable(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(SalesTransactionTableChangesFromSP))>  _
    Partial Public Class SalesTransactionHeaderChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This record crosses WCF under the contract name and namespace in its DataContract
        ''' attribute, not under the VB class name. Renaming the class leaves the wire format alone;
        ''' changing Name or Namespace stops it matching the service's records.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter read an older stream that lacks this field.
        ''' The field then keeps its default: 0 for Integer, Nothing for strings and nullables.
        ''' Every field marked this way below behaves the same.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHFSP_IDField As Integer
        
        ''' <summary>
        ''' A field-based formatter restores this String as Nothing when an older stream lacks it,
        ''' so ChangeType then reads back Nothing, and code that compares it with text must allow
        ''' for that.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangeTypeField As String
        
        ''' <summary>
        ''' The Integer default of 0 left by an absent element cannot be told apart from a real 0. A
        ''' record read without SoftwarePartnerID and one sent with 0 both read back as 0, because
        ''' nothing in the class records whether the value arrived.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SoftwarePartnerIDField As Integer
        
        ''' <summary>
        ''' Like SoftwarePartnerIDField, this Integer has no null state, so reading older data
        ''' without CompanyID yields 0 rather than an empty value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Being a String, this keeps the identifier text exactly as received; no setter in this
        ''' class trims it, changes its case or checks its format.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' TxnID is stored as given. This class does not look up, match or deduplicate records by
        ''' it, so two objects may carry the same TxnID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnIDField As String
        
        ''' <summary>
        ''' A Nullable(Of Date) defaults to Nothing, which differs from Date.MinValue. Code reading
        ''' TxnDate must test HasValue first, because taking Value from an empty nullable throws
        ''' InvalidOperationException.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnDateField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' As a String, a reference such as 00123 keeps its leading zeros; nothing here parses it
        ''' as a number.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RefNumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TxnTypeField As String
        
        ''' <summary>
        ''' Nullable(Of Boolean) defaults to Nothing, so a record read without IsPending holds
        ''' Nothing, not False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsPendingField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsFinanceChargeField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Reference-type fields such as this one start as Nothing on an object made with New, so a
        ''' record built in code and sent without setting PONumber goes out as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PONumberField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsRefListIDField As String
        
        ''' <summary>
        ''' Nothing here means no due date was supplied. Date.MinValue would count as a real date
        ''' and compare unequal to Nothing in the setter.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DueDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FOBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShipMethodRefListIDField As String
        
        ''' <summary>
        ''' The BillTo and ShipTo fields below are twenty separate strings with no grouping type, so
        ''' copying a whole address means setting each member on its own.
        ''' </summary>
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
        
        ''' <summary>
        ''' The ShipTo fields mirror the BillTo fields one for one, but no code here keeps the two
        ''' sets in step.
        ''' </summary>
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
        ''' Nothing means no amount was supplied, which differs from 0. VB arithmetic on nullables
        ''' carries Nothing through, so SubTotal Nothing plus SalesTaxTotal 10 gives Nothing, not
        ''' 10.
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
        Private MemoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OtherField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageFromQBField As String
        
        ''' <summary>
        ''' Long covers the 64-bit range, so a value such as 3000000000 fits here although it
        ''' exceeds Integer.MaxValue, and CInt on it throws OverflowException.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncIDField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' Like the other date fields, this keeps whatever DateTime Kind was assigned or
        ''' deserialized; no setter here converts it to local or UTC time.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DTSent2RALRIRENFromSPField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' A field-based formatter restores this nullable as Nothing from a stream that lacks it,
        ''' so Nothing can mean either never set or absent from older data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Holds elements the data contract serializer received but could not map to a member here,
        ''' and writes them back when this object is sent again. Extra members from the service
        ''' survive a read, modify and send cycle only through this property.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' On an object made with New this returns Nothing until a serializer stores
                ' unmapped elements here; reading it does not create an empty container.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data member setters, this one raises no PropertyChanged and assigns
                ' even when the value is unchanged, so bindings are not told when the
                ' unknown-member data is replaced.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Order is given, so this member is written before every member that has an explicit
        ''' Order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property STHFSP_ID() As Integer
            Get
                Return Me.STHFSP_IDField
            End Get
            Set
                ' Integer Equals compares values, so assigning the current value raises no event.
                If (Me.STHFSP_IDField.Equals(value) <> true) Then
                    ' The field is assigned before the event is raised. If a handler throws, the
                    ' exception reaches the code that set STHFSP_ID while the new value stays
                    ' stored.
                    Me.STHFSP_IDField = value
                    ' This literal must match the property name exactly, because bindings match
                    ' notifications by name. Renaming the property without editing the string
                    ' leaves bound controls showing the old value.
                    Me.RaisePropertyChanged("STHFSP_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values fix the element sequence on the wire and must stay in step with the
        ''' service's contract. The data contract serializer reads elements in this sequence, and an
        ''' element arriving out of place is not bound to its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)> _
        Public Property ChangeType() As String
            Get
                ' The stored reference is returned as is; strings are immutable, so a caller
                ' cannot alter ChangeTypeField through the returned value.
                Return Me.ChangeTypeField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. An equal string built separately,
                ' for example one read back from a text box, still counts as a change and raises
                ' PropertyChanged. Assigning Nothing over Nothing does not. Every string property
                ' in both classes behaves this way.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> true) Then
                    Me.ChangeTypeField = value
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sets no Name, so the element name on the wire is the property name. Renaming
        ''' SoftwarePartnerID in code also renames its element, and it then no longer matches the
        ''' service's records.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)> _
        Public Property SoftwarePartnerID() As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set
                ' The Integer argument selects the Int32 overload of Equals, so this is a plain
                ' value test: setting 7 over 7 stores nothing and raises nothing.
                If (Me.SoftwarePartnerIDField.Equals(value) <> true) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 places CompanyID directly after SoftwarePartnerID at 2. Swapping the two numbers
        ''' would swap their elements, and the service's sequence would no longer match.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)> _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' When the data contract serializer reads a record, it fills CompanyID through
                ' this setter. On a newly created object no handler is attached yet, so nothing is
                ' heard then.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    ' A field-based formatter restores CompanyIDField directly and bypasses this
                    ' setter, so no event is raised on that path either.
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing string is written as an element marked nil, since EmitDefaultValue keeps its
        ''' default of True; the same holds for the other String and nullable members of both
        ''' classes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)> _
        Public Property CustomerListID() As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set
                ' Switching from Nothing to a string, or from a string to Nothing, compares
                ' unequal by reference and raises the event.
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 5 puts TxnID after CustomerListID at 4 and before TxnDate at 6; the ordered
        ''' members of this class run from 1 to 51 without gaps.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)> _
        Public Property TxnID() As String
            Get
                Return Me.TxnIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnIDField, value) <> true) Then
                    Me.TxnIDField = value
                    Me.RaisePropertyChanged("TxnID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)> _
        Public Property TxnDate() As System.Nullable(Of Date)
            Get
                Return Me.TxnDateField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and a value versus Nothing as
                ' different.
                If (Me.TxnDateField.Equals(value) <> true) Then
                    ' Reached when the ticks or the null state differ. Date equality ignores Kind,
                    ' so with 9:00 Local stored, assigning 9:00 Utc skips this assignment and the
                    ' field keeps Kind Local.
                    Me.TxnDateField = value
                    Me.RaisePropertyChanged("TxnDate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7 sits between TxnDate at 6 and TxnType at 8; if two members ever share an Order
        ''' value, the serializer falls back to alphabetical order between them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)> _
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
        ''' TxnType is plain text; the setter accepts whatever string is assigned, with no check
        ''' against a set of known values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)> _
        Public Property TxnType() As String
            Get
                Return Me.TxnTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TxnTypeField, value) <> true) Then
                    Me.TxnTypeField = value
                    Me.RaisePropertyChanged("TxnType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)> _
        Public Property IsPending() As System.Nullable(Of Boolean)
            Get
                Return Me.IsPendingField
            End Get
            Set
                ' Three states are possible: True, False and Nothing. Changing among any of them
                ' raises the event; reassigning the same state does not.
                If (Me.IsPendingField.Equals(value) <> true) Then
                    Me.IsPendingField = value
                    Me.RaisePropertyChanged("IsPending")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Like IsPending, this has three states; in VB a test such as If IsFinanceCharge Then
        ''' takes the False branch when the value is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)> _
        Public Property IsFinanceCharge() As System.Nullable(Of Boolean)
            Get
                Return Me.IsFinanceChargeField
            End Get
            Set
                If (Me.IsFinanceChargeField.Equals(value) <> true) Then
                    Me.IsFinanceChargeField = value
                    Me.RaisePropertyChanged("IsFinanceCharge")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The members between Order 9 and 17 mix nullable Boolean, String and nullable Date types.
        ''' Moving their declarations in the code changes nothing on the wire, since the Order
        ''' values decide position.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)> _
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
        
        ''' <summary>
        ''' The setter does not compare DueDate with TxnDate or ShipDate, so a due date earlier than
        ''' the transaction date is stored unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)> _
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
        ''' ShipDate is likewise unchecked against the other dates; Nothing and a real date are both
        ''' accepted.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)> _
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
        
        ''' <summary>
        ''' Order 18 opens ten BillTo members that run to Order 27. They are followed by ten ShipTo
        ''' members at 28 to 37 in the same sequence of address lines, city, state, postal code,
        ''' country and note.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)> _
        Public Property BillToAddr1() As String
            Get
                Return Me.BillToAddr1Field
            End Get
            Set
                ' The address members are set independently, so BillToAddr3 may hold text while
                ' BillToAddr2 is Nothing; nothing here packs or shifts the lines.
                If (Object.ReferenceEquals(Me.BillToAddr1Field, value) <> true) Then
                    Me.BillToAddr1Field = value
                    Me.RaisePropertyChanged("BillToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)> _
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
        
        ''' <summary>
        ''' Kept as a String, so a code such as 01234 keeps its leading zero, which a numeric type
        ''' would drop.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)> _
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
        ''' No setter here copies BillTo values into the ShipTo members, so the two addresses can
        ''' differ and either can be left Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)> _
        Public Property ShipToAddr1() As String
            Get
                Return Me.ShipToAddr1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShipToAddr1Field, value) <> true) Then
                    Me.ShipToAddr1Field = value
                    Me.RaisePropertyChanged("ShipToAddr1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)> _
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
        ''' Order 37 ends the ShipTo block; SubTotal at 38 follows it directly on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)> _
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
        ''' Order 38 starts five nullable Decimal amounts that end at Order 42, so each amount can
        ''' be absent without affecting the others.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)> _
        Public Property SubTotal() As System.Nullable(Of Decimal)
            Get
                Return Me.SubTotalField
            End Get
            Set
                ' Decimal equality is numeric and ignores scale. With 1.0 stored, assigning 1.00
                ' counts as no change, so the field keeps scale 1 and no event is raised. The
                ' other Decimal totals behave the same.
                If (Me.SubTotalField.Equals(value) <> true) Then
                    Me.SubTotalField = value
                    Me.RaisePropertyChanged("SubTotal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal stores exact base-ten digits, so 0.1 plus 0.2 gives exactly 0.3 here, unlike
        ''' Double; this setter applies no rounding.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)> _
        Public Property TotalAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.TotalAmountField
            End Get
            Set
                If (Me.TotalAmountField.Equals(value) <> true) Then
                    ' Nothing in this class derives one total from another. SubTotal 90 plus
                    ' SalesTaxTotal 10 need not give TotalAmount 100 here, because each value is
                    ' stored exactly as assigned.
                    Me.TotalAmountField = value
                    Me.RaisePropertyChanged("TotalAmount")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A negative amount such as -25.00 is stored as given. No setter in this class checks the
        ''' sign or range of the Decimal amounts, so AppliedAmount may exceed TotalAmount.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)> _
        Public Property AppliedAmount() As System.Nullable(Of Decimal)
            Get
                Return Me.AppliedAmountField
            End Get
            Set
                If (Me.AppliedAmountField.Equals(value) <> true) Then
                    Me.AppliedAmountField = value
                    Me.RaisePropertyChanged("AppliedAmount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)> _
        Public Property BalanceRemaining() As System.Nullable(Of Decimal)
            Get
                Return Me.BalanceRemainingField
            End Get
            Set
                ' BalanceRemaining is not computed from TotalAmount and AppliedAmount. With
                ' TotalAmount 100 and AppliedAmount 40, this property holds whatever was assigned,
                ' not necessarily 60.
                If (Me.BalanceRemainingField.Equals(value) <> true) Then
                    Me.BalanceRemainingField = value
                    Me.RaisePropertyChanged("BalanceRemaining")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No String member in this class has a length limit, so a Memo of several thousand
        ''' characters is stored and sent as is; a limit the service applies is not checked when
        ''' Memo is set.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)> _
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
        ''' Status and StatusFromQB are separate members with separate notifications. Setting Status
        ''' to a new value raises PropertyChanged named Status and leaves StatusFromQB and its
        ''' handlers untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)> _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)> _
        Public Property StatusFromQB() As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> true) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Free text stored without trimming or length checks, so leading and trailing spaces in
        ''' MessageFromQB are kept exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)> _
        Public Property MessageFromQB() As String
            Get
                Return Me.MessageFromQBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MessageFromQBField, value) <> true) Then
                    Me.MessageFromQBField = value
                    Me.RaisePropertyChanged("MessageFromQB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)> _
        Public Property SyncID() As System.Nullable(Of Long)
            Get
                Return Me.SyncIDField
            End Get
            Set
                ' Nothing and 0 are distinct here: switching between them compares unequal and
                ' raises the event.
                If (Me.SyncIDField.Equals(value) <> true) Then
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)> _
        Public Property DTSent2RALRIRENFromSP() As System.Nullable(Of Date)
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set
                ' Reassigning a timestamp with equal ticks but a different Kind counts as no
                ' change here, the same as for TxnDate.
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> true) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CreatedInCISMDT and ModifiedInCISMDT are not compared with each other, so a
        ''' ModifiedInCISMDT earlier than CreatedInCISMDT is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)> _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 51 is the highest here, so ModifiedInCISMDT is the last element written; a member
        ''' added at the end of the service's contract would need Order 52 to keep that place.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)> _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously on the thread that calls the setter. Objects bound to Windows
        ''' Forms controls therefore need their properties set on the UI thread, not on a WCF
        ''' callback or worker thread.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter calls this only after assigning the backing field, so a handler that reads
        ''' the property sees the new value. With no handler attached, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers receive Me as sender and only the property name in the arguments, so a
            ' handler reads the new value back from the sender. If one handler throws, handlers
            ' attached after it do not run, and the exception passes up through the setter that
            ' called this method.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesTransactionHeaderCustomFieldChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Serializable()>  _
    Partial Public Class SalesTransactionHeaderCustomFieldChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This class holds one name and value pair tied to a header by STHFSP_ID. Its contract
        ''' shares the header record's namespace, so both names must stay unique within it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' As in the header record, OptionalField lets older field-based streams without this
        ''' member load, leaving 0 or Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHCFFSP_IDField As Integer
        
        ''' <summary>
        ''' When this member is absent from the data, the field stays 0, so a pair read that way
        ''' carries STHFSP_ID 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private STHFSP_IDField As Integer
        
        ''' <summary>
        ''' Name and value are separate fields with no pairing check, so DataExtName can be set
        ''' while DataExtValue stays Nothing, or the reverse.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtNameField As String
        
        ''' <summary>
        ''' Stored as a String whatever the value's meaning, so a number such as 12.50 stays the
        ''' text 12.50 and is not rounded or reformatted by this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataExtValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        ''' <summary>
        ''' Browsable(false) hides ExtensionData from property grids and designers, so the unmapped
        ''' data is not offered for editing.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Like the header record's ExtensionData, this stays Nothing on an object made
                ' with New until the serializer reads unmapped elements into it.
                Return Me.extensionDataField
            End Get
            Set
                ' As in the header record, replacing this raises no change event, even when the
                ' new container differs from the old one.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Neither key member has an Order, so both are written first. Because they share the
        ''' default order, they appear alphabetically: STHCFFSP_ID, then STHFSP_ID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property STHCFFSP_ID() As Integer
            Get
                Return Me.STHCFFSP_IDField
            End Get
            Set
                ' Assigning the same ID raises nothing; changing from 5 to 6 stores 6 and then
                ' raises PropertyChanged named STHCFFSP_ID.
                If (Me.STHCFFSP_IDField.Equals(value) <> true) Then
                    ' The key is stored before the notification, so a handler reading STHCFFSP_ID
                    ' from the sender sees 6, not 5.
                    Me.STHCFFSP_IDField = value
                    Me.RaisePropertyChanged("STHCFFSP_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This class never checks that a header with this STHFSP_ID exists. The value is stored
        ''' exactly as assigned or received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property STHFSP_ID() As Integer
            Get
                Return Me.STHFSP_IDField
            End Get
            Set
                If (Me.STHFSP_IDField.Equals(value) <> true) Then
                    ' The notification name STHFSP_ID is the same one the header record raises, so
                    ' a handler attached to both kinds of object must check the sender's type to
                    ' tell them apart.
                    Me.STHFSP_IDField = value
                    Me.RaisePropertyChanged("STHFSP_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order numbering here starts at 2 with nothing at 1. The numbers only set relative
        ''' position after the unordered members, so the gap changes nothing on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property DataExtName() As String
            Get
                Return Me.DataExtNameField
            End Get
            Set
                ' As in the header record, a separately built but equal string counts as a change
                ' and raises the event.
                If (Object.ReferenceEquals(Me.DataExtNameField, value) <> true) Then
                    Me.DataExtNameField = value
                    Me.RaisePropertyChanged("DataExtName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 follows DataExtName at 2, so on the wire the name element precedes its value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property DataExtValue() As String
            Get
                Return Me.DataExtValueField
            End Get
            Set
                ' The value is a string whatever the custom field's type. The setter neither
                ' parses nor checks it, so any format conversion happens in the callers.
                If (Object.ReferenceEquals(Me.DataExtValueField, value) <> true) Then
                    Me.DataExtValueField = value
                    Me.RaisePropertyChanged("DataExtValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 is the highest here, so StatusFromQB is the last element this contract writes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property StatusFromQB() As String
            Get
                Return Me.StatusFromQBField
            End Get
            Set
                ' This member shares its name with the header's StatusFromQB, but the two are
                ' independent. Setting one never changes or notifies the other.
                If (Object.ReferenceEquals(Me.StatusFromQBField, value) <> true) Then
                    Me.StatusFromQBField = value
                    Me.RaisePropertyChanged("StatusFromQB")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached here hear changes to this pair and not to the header record, which
        ''' raises through its own PropertyChanged event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This works the same as the header record's method: it raises after the field is
        ''' assigned, does nothing with no handler attached, and handlers run on the setter's
        ''' thread.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' By the time this runs, the setter has stored the new value, so a handler can read it
            ' back from the sender. A name that matches no property gives bindings nothing to
            ' refresh.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
