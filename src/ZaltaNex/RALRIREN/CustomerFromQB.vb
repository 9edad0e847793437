' Defines a serializable customer record that crosses a service boundary as a data contract and
' notifies listeners whenever one of its properties gets a new value. Each piece of data lives in
' a private backing field and is exposed through a property marked as a data member. Every
' property setter except ExtensionData follows the same path: compare the incoming value with the
' stored one, store it if it differs, then raise PropertyChanged with the property's name through
' RaisePropertyChanged. Value-typed properties compare with Equals while string properties compare
' by reference, so what counts as a change differs between the two groups. Members the contract
' does not know about are kept in ExtensionData so they survive a read-then-write round trip.
Option Strict On
Option Explicit On


Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' The data contract name and namespace, not the VB class name, are what appear on the wire, so
    ''' changing either breaks compatibility with peers that exchange this contract even if the
    ''' class itself is untouched. KnownType registers CustomerInfoFromQB with the serializer so an
    ''' instance of it can be read or written where CustomerFromQB is declared.
    ''' SerializableAttribute separately opts the class into formatter serialization of its fields,
    ''' and DebuggerStepThrough makes the debugger step over these accessors.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(CustomerInfoFromQB))>  _
    Public Class CustomerFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements of an incoming message that match no data member here. The data contract
        ''' serializer fills it through IExtensibleDataObject and writes it back out on the next
        ''' serialization. NonSerialized keeps it out of formatter-based serialization, which works
        ''' on fields rather than data members, so under that path it comes back as Nothing.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField applies to formatter-based serialization. If a serialized stream lacks
        ''' this field, deserialization leaves it at its default (0 here) instead of failing. The
        ''' same attribute sits on every backing field below for the same reason.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CFQB_IDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' Non-nullable Date, so a record that never had this set, or a message without the
        ''' element, holds Date.MinValue rather than an absent value. Code reading it cannot tell
        ''' "unknown" from that date. DeletedDTField and the two CISM date fields below are nullable
        ''' instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyNameField As String
        
        ''' <summary>
        ''' Three-state flag: Nothing, True and False are distinct values, and the setter treats a
        ''' move between Nothing and False as a change.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiddleNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddress1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddress2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddress3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddress4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddress5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddressCityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddressStateField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddressPostalCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BillAddressCountryField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternatePhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactField As String
        
        ''' <summary>
        ''' Nullable Decimal, so a missing limit (Nothing) is distinct from a limit of zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreditLimitField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepFullNameField As String
        
        ''' <summary>
        ''' Balance and TotalBalance are stored independently, and nothing in this class derives one
        ''' from the other or keeps them consistent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BalanceField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalBalanceField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerTypeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerTypeFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelFullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesTaxCodeFullNameField As String
        
        ''' <summary>
        ''' Nothing means no deletion time has been recorded. A value is only a stored timestamp,
        ''' and no member of this class acts on it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' The two CISM date fields are nullable and kept apart from CreatedDT and ModifiedDT;
        ''' nothing in the class copies one pair into the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTypeListIDField As String
        
        ''' <summary>
        ''' Unlike every other property, this setter neither checks for a change nor raises
        ''' PropertyChanged, because the member is serializer bookkeeping rather than customer data.
        ''' Browsable(False) hides it from designer property grids. It has no DataMember attribute,
        ''' so it is never written as an element of its own; the serializer reaches it only through
        ''' the interface.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without Order. The serializer writes unordered members first, sorted by
        ''' ordinal name, then ordered members by Order. CFQB_ID precedes CompanyID because "F"
        ''' sorts before "o", and CompanyID precedes CustomerListID because "m" sorts before "u".
        ''' CreatedDT, with Order 3, follows them. Giving this property an Order, or renaming it,
        ''' moves it within the element sequence peers expect.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CFQB_ID() As Integer
            Get
                Return Me.CFQB_IDField
            End Get
            Set
                ' Integer Equals compares by value, so assigning the current number is a no-op
                ' with no event. The field is written before the event is raised so handlers that
                ' read CFQB_ID see the new value; swapping the two lines would hand them the old
                ' one.
                If (Me.CFQB_IDField.Equals(value) <> true) Then
                    Me.CFQB_IDField = value
                    Me.RaisePropertyChanged("CFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Integer has no empty state, so a CompanyID of 0 cannot be told apart from one that was
        ''' never set or was missing from the message.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CustomerListID() As String
            Get
                Return Me.CustomerListIDField
            End Get
            Set
                ' String properties compare by reference, not content. Suppose "C1" read from one
                ' message and "C1" from another are separate string instances with the same text.
                ' Assigning the second stores it and raises PropertyChanged even though the text
                ' is unchanged. Assigning Nothing over Nothing, or the very same instance, raises
                ' nothing. Every string property below behaves this way.
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order values start at 3 and run to 45 in property order, so the explicit members follow
        ''' the three unordered ones above. A new member needs an unused Order value to leave the
        ''' existing sequence intact.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Date Equals compares ticks only and ignores Kind. If CreatedDT holds 10:00
                ' marked Local and 10:00 marked Utc is assigned, the check finds them equal. The
                ' field keeps the Local value and no event is raised. The same applies to
                ' ModifiedDT and, through Nullable Equals, to the nullable date properties.
                If (Me.CreatedDTField.Equals(value) <> true) Then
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
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Name, FullName and CompanyName are three independent strings. None is built from
        ''' another, and setting FirstName, MiddleName or LastName never updates FullName.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property FullName() As String
            Get
                Return Me.FullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FullNameField, value) <> true) Then
                    Me.FullNameField = value
                    Me.RaisePropertyChanged("FullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property CompanyName() As String
            Get
                Return Me.CompanyNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompanyNameField, value) <> true) Then
                    Me.CompanyNameField = value
                    Me.RaisePropertyChanged("CompanyName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and Nothing as unequal to any
                ' value. Setting Nothing over Nothing is therefore silent, while Nothing to False,
                ' or False to Nothing, stores the value and raises the event.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ParentRefListID() As String
            Get
                Return Me.ParentRefListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentRefListIDField, value) <> true) Then
                    Me.ParentRefListIDField = value
                    Me.RaisePropertyChanged("ParentRefListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property FirstName() As String
            Get
                Return Me.FirstNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FirstNameField, value) <> true) Then
                    Me.FirstNameField = value
                    Me.RaisePropertyChanged("FirstName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property MiddleName() As String
            Get
                Return Me.MiddleNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MiddleNameField, value) <> true) Then
                    Me.MiddleNameField = value
                    Me.RaisePropertyChanged("MiddleName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property LastName() As String
            Get
                Return Me.LastNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LastNameField, value) <> true) Then
                    Me.LastNameField = value
                    Me.RaisePropertyChanged("LastName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' BillAddress1 through BillAddress5 are free lines stored separately from City, State,
        ''' PostalCode and Country. The class neither joins nor splits them, and each has its own
        ''' Order, from 13 to 21, that fixes its place on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property BillAddress1() As String
            Get
                Return Me.BillAddress1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddress1Field, value) <> true) Then
                    Me.BillAddress1Field = value
                    Me.RaisePropertyChanged("BillAddress1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property BillAddress2() As String
            Get
                Return Me.BillAddress2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddress2Field, value) <> true) Then
                    Me.BillAddress2Field = value
                    Me.RaisePropertyChanged("BillAddress2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property BillAddress3() As String
            Get
                Return Me.BillAddress3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddress3Field, value) <> true) Then
                    Me.BillAddress3Field = value
                    Me.RaisePropertyChanged("BillAddress3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property BillAddress4() As String
            Get
                Return Me.BillAddress4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddress4Field, value) <> true) Then
                    Me.BillAddress4Field = value
                    Me.RaisePropertyChanged("BillAddress4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property BillAddress5() As String
            Get
                Return Me.BillAddress5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddress5Field, value) <> true) Then
                    Me.BillAddress5Field = value
                    Me.RaisePropertyChanged("BillAddress5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property BillAddressCity() As String
            Get
                Return Me.BillAddressCityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddressCityField, value) <> true) Then
                    Me.BillAddressCityField = value
                    Me.RaisePropertyChanged("BillAddressCity")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property BillAddressState() As String
            Get
                Return Me.BillAddressStateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddressStateField, value) <> true) Then
                    Me.BillAddressStateField = value
                    Me.RaisePropertyChanged("BillAddressState")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property BillAddressPostalCode() As String
            Get
                Return Me.BillAddressPostalCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddressPostalCodeField, value) <> true) Then
                    Me.BillAddressPostalCodeField = value
                    Me.RaisePropertyChanged("BillAddressPostalCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property BillAddressCountry() As String
            Get
                Return Me.BillAddressCountryField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BillAddressCountryField, value) <> true) Then
                    Me.BillAddressCountryField = value
                    Me.RaisePropertyChanged("BillAddressCountry")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Phone, AlternatePhone, Fax and Email are plain strings with no format checks. Whatever
        ''' text is assigned is stored and serialized unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property Phone() As String
            Get
                Return Me.PhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PhoneField, value) <> true) Then
                    Me.PhoneField = value
                    Me.RaisePropertyChanged("Phone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property AlternatePhone() As String
            Get
                Return Me.AlternatePhoneField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AlternatePhoneField, value) <> true) Then
                    Me.AlternatePhoneField = value
                    Me.RaisePropertyChanged("AlternatePhone")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property Fax() As String
            Get
                Return Me.FaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FaxField, value) <> true) Then
                    Me.FaxField = value
                    Me.RaisePropertyChanged("Fax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property Contact() As String
            Get
                Return Me.ContactField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactField, value) <> true) Then
                    Me.ContactField = value
                    Me.RaisePropertyChanged("Contact")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property CreditLimit() As System.Nullable(Of Decimal)
            Get
                Return Me.CreditLimitField
            End Get
            Set
                ' Decimal equality is numeric, so scale is ignored. With CreditLimit holding
                ' 100.0, assigning 100.00 compares equal, the field keeps 100.0 and no event
                ' fires. A caller relying on the stored scale, for display for instance, will not
                ' see the new one. Balance and TotalBalance follow the same rule.
                If (Me.CreditLimitField.Equals(value) <> true) Then
                    Me.CreditLimitField = value
                    Me.RaisePropertyChanged("CreditLimit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property Notes() As String
            Get
                Return Me.NotesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NotesField, value) <> true) Then
                    Me.NotesField = value
                    Me.RaisePropertyChanged("Notes")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each ListID and FullName pair (terms, sales rep, customer type, price level, sales tax
        ''' code) is two unrelated properties. Setting one leaves the other as it was, so callers
        ''' must assign both to keep a pair consistent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property TermsListID() As String
            Get
                Return Me.TermsListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsListIDField, value) <> true) Then
                    Me.TermsListIDField = value
                    Me.RaisePropertyChanged("TermsListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property TermsFullName() As String
            Get
                Return Me.TermsFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TermsFullNameField, value) <> true) Then
                    Me.TermsFullNameField = value
                    Me.RaisePropertyChanged("TermsFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property SalesRepListID() As String
            Get
                Return Me.SalesRepListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepListIDField, value) <> true) Then
                    Me.SalesRepListIDField = value
                    Me.RaisePropertyChanged("SalesRepListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property SalesRepFullName() As String
            Get
                Return Me.SalesRepFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesRepFullNameField, value) <> true) Then
                    Me.SalesRepFullNameField = value
                    Me.RaisePropertyChanged("SalesRepFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property Balance() As System.Nullable(Of Decimal)
            Get
                Return Me.BalanceField
            End Get
            Set
                ' Assigning Nothing clears the balance and raises the event only when a value was
                ' stored. A stored 0 and Nothing are different values here.
                If (Me.BalanceField.Equals(value) <> true) Then
                    Me.BalanceField = value
                    Me.RaisePropertyChanged("Balance")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
        Public Property TotalBalance() As System.Nullable(Of Decimal)
            Get
                Return Me.TotalBalanceField
            End Get
            Set
                If (Me.TotalBalanceField.Equals(value) <> true) Then
                    Me.TotalBalanceField = value
                    Me.RaisePropertyChanged("TotalBalance")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
        Public Property CustomerTypeListID() As String
            Get
                Return Me.CustomerTypeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerTypeListIDField, value) <> true) Then
                    Me.CustomerTypeListIDField = value
                    Me.RaisePropertyChanged("CustomerTypeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property CustomerTypeFullName() As String
            Get
                Return Me.CustomerTypeFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerTypeFullNameField, value) <> true) Then
                    Me.CustomerTypeFullNameField = value
                    Me.RaisePropertyChanged("CustomerTypeFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property PriceLevelListID() As String
            Get
                Return Me.PriceLevelListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PriceLevelListIDField, value) <> true) Then
                    Me.PriceLevelListIDField = value
                    Me.RaisePropertyChanged("PriceLevelListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property PriceLevelFullName() As String
            Get
                Return Me.PriceLevelFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PriceLevelFullNameField, value) <> true) Then
                    Me.PriceLevelFullNameField = value
                    Me.RaisePropertyChanged("PriceLevelFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property SalesTaxCodeListID() As String
            Get
                Return Me.SalesTaxCodeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesTaxCodeListIDField, value) <> true) Then
                    Me.SalesTaxCodeListIDField = value
                    Me.RaisePropertyChanged("SalesTaxCodeListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property SalesTaxCodeFullName() As String
            Get
                Return Me.SalesTaxCodeFullNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SalesTaxCodeFullNameField, value) <> true) Then
                    Me.SalesTaxCodeFullNameField = value
                    Me.RaisePropertyChanged("SalesTaxCodeFullName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Clearing a recorded date to Nothing counts as a change and raises DeletedDT,
                ' while clearing an already-empty one is silent.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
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
        ''' JobType and JobTypeListID, the last two members with Orders 44 and 45, are stored
        ''' independently like the other name and ID pairs, with the type name written first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
        Public Property JobType() As String
            Get
                Return Me.JobTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JobTypeField, value) <> true) Then
                    Me.JobTypeField = value
                    Me.RaisePropertyChanged("JobType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property JobTypeListID() As String
            Get
                Return Me.JobTypeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JobTypeListIDField, value) <> true) Then
                    Me.JobTypeListIDField = value
                    Me.RaisePropertyChanged("JobTypeListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The data contract serializer ignores this event because it is not a data member, so a
        ''' deserialized instance starts with no handlers attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived type can raise notifications for its own members. Each setter
        ''' passes its own name as a literal, and listeners match on that exact text. Renaming a
        ''' property without updating its literal leaves bound listeners waiting for a name that is
        ''' never raised.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, as with a newly created
            ' instance the serializer is filling through the setters. Handlers run synchronously
            ' on the thread that called the setter. An exception in a handler propagates out of
            ' that setter after the field has already been updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
