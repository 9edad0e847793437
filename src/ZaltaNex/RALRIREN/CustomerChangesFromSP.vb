Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Wire contract for one customer change record. The Name and Namespace must match the
    ''' service's data contract exactly, or DataContractSerializer will not map incoming XML onto
    ''' this type. GeneratedCode marks the file as tool output, so hand edits here are overwritten
    ''' when the reference is regenerated. DebuggerStepThrough makes the debugger step over these
    ''' accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class CustomerChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds members the service sends that this type does not declare, so they survive a
        ''' read-modify-send round trip through DataContractSerializer. It is NonSerialized because
        ''' the type is also Serializable, and the binary formatter must not try to write this
        ''' object.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the binary formatter read a stream that lacks this field without
        ''' throwing. The field then keeps its default: 0 for Integer, Nothing for String and
        ''' Nullable fields. The same attribute sits on every field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CCFSP_IDField As Integer
        
        ''' <summary>
        ''' The binary formatter fills these private fields directly by field name and never calls
        ''' the setters, so a binary read stores values without equality checks and raises no
        ''' PropertyChanged. DataContractSerializer works through the DataMember properties instead,
        ''' by property name. Renaming ChangeTypeField therefore affects only binary streams, while
        ''' renaming ChangeType affects only the XML element name. Code outside the class can reach
        ''' each field only through its property.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangeTypeField As String
        
        ''' <summary>
        ''' SoftwarePartnerIDField is a plain Integer, so a missing element and an explicit 0 both
        ''' leave 0 here. Only the Nullable fields can show that nothing was sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SoftwarePartnerIDField As Integer
        
        ''' <summary>
        ''' CompanyIDField follows the same Integer rule. Its property carries Order 3, the lowest
        ''' Order in the class, so it is the fourth element written, right after CCFSP_ID,
        ''' ChangeType and SoftwarePartnerID.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' CustomerListIDField holds Nothing when the element is absent or marked nil, and an empty
        ''' string when the element is present but empty. Those three cases stay distinct for
        ''' callers that check for them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        ''' <summary>
        ''' CreatedDTField is Nullable(Of Date). Nothing means no date arrived, while a real value
        ''' keeps the DateTimeKind it had when it was first stored.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' ModifiedDTField is stored independently of CreatedDTField. Nothing in this class checks
        ''' that a modified date falls on or after the created date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' NameField, FullNameField and the name parts below are separate values. Setting FirstName
        ''' or LastName does not change Name or FullName, because no property here is derived from
        ''' another.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        ''' <summary>
        ''' CompanyNameField is kept apart from CompanyIDField. The class never looks one up from
        ''' the other, so the two can disagree.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyNameField As String
        
        ''' <summary>
        ''' IsActiveField starts as Nothing on a new instance, not False, because a Nullable(Of
        ''' Boolean) defaults to having no value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Like every String field here, this one has no length or format check on store. Whatever
        ''' text the setter or serializer supplies is kept as is, including empty strings and
        ''' whitespace.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MiddleNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastNameField As String
        
        ''' <summary>
        ''' The five address lines carry Orders 15 to 19, so on the wire they appear as BillAddress1
        ''' through BillAddress5 in that sequence, followed by BillAddressCity at Order 20.
        ''' </summary>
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
        
        ''' <summary>
        ''' PhoneField, AlternatePhoneField and FaxField are free text, and no number format is
        ''' enforced on any of them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlternatePhoneField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        ''' <summary>
        ''' EmailField is stored without any address check; any string, or Nothing, is accepted.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactField As String
        
        ''' <summary>
        ''' CreditLimitField, BalanceField and TotalBalanceField are Nullable(Of Decimal), so
        ''' Nothing stays distinct from 0. Sums over them must decide how to treat Nothing: in
        ''' Visual Basic, 25.00 added to a Nothing value yields Nothing, not 25.00.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreditLimitField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NotesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TermsListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BalanceField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TotalBalanceField As System.Nullable(Of Decimal)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerTypeListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PriceLevelListIDField As String
        
        ''' <summary>
        ''' StatusFromQBField and MessageFromQBField are plain Strings. The class neither parses nor
        ''' restricts their content.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageFromQBField As String
        
        ''' <summary>
        ''' SyncIDField is Nullable(Of Long), which has a 64-bit range, wider than the Integer used
        ''' by CCFSP_IDField. Converting a value above 2,147,483,647 to Integer throws
        ''' OverflowException unless integer overflow checks are turned off.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncIDField As System.Nullable(Of Long)
        
        ''' <summary>
        ''' DTSent2RALRIRENFromSPField, CreatedInCISMDTField and ModifiedInCISMDTField are three
        ''' more independent Nullable dates. None of them is tied to CreatedDT or ModifiedDT.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DTSent2RALRIRENFromSPField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' CustomerTypeField is kept separately from CustomerTypeListIDField, and JobTypeField from
        ''' JobTypeListIDField. Setting one member of a pair leaves the other unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JobTypeListIDField As String
        
        ''' <summary>
        ''' DataContractSerializer reads and writes this through IExtensibleDataObject. Clearing it
        ''' or replacing it drops any unknown members before the object is sent back.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' This stays Nothing on an instance created with New until something assigns it,
                ' so such an instance writes no unknown members.
                Return Me.extensionDataField
            End Get
            Set
                ' No comparison is made, so assigning the same object again still stores it. The
                ' object is held by reference, so two instances given the same value write the
                ' same unknown members.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This member has no Order, and neither do ChangeType and SoftwarePartnerID.
        ''' DataContractSerializer writes unordered members first, alphabetically, so these three go
        ''' out as CCFSP_ID, ChangeType, SoftwarePartnerID, ahead of every ordered member. On
        ''' reading, elements out of the expected sequence are not bound to their property, so
        ''' member order must stay in step with the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CCFSP_ID() As Integer
            Get
                ' Returns the stored number directly. For an instance created with New and never
                ' set, that is 0.
                Return Me.CCFSP_IDField
            End Get
            Set
                ' Integer.Equals compares by value, so assigning the current number again raises
                ' no event. An absent element leaves this at 0, because DataMember defaults to
                ' IsRequired False.
                If (Me.CCFSP_IDField.Equals(value) <> true) Then
                    Me.CCFSP_IDField = value
                    ' One event fires per effective change. Setting 5 and then 5 again raises one
                    ' event; setting 5 and then 6 raises two.
                    Me.RaisePropertyChanged("CCFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ChangeType() As String
            Get
                ' Returns Nothing when no value has been stored, which callers must handle before
                ' calling String members.
                Return Me.ChangeTypeField
            End Get
            Set
                ' Strings are compared by reference here, not by content. A different String
                ' instance holding the same characters still counts as a change: it replaces the
                ' field and raises PropertyChanged. Assigning Nothing over Nothing raises nothing.
                ' The same rule applies to every String property below.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> true) Then
                    Me.ChangeTypeField = value
                    ' A handler that sets ChangeType again from inside this event re-enters this
                    ' setter. Passing the same reference is stopped by the check, but a new String
                    ' instance with equal text stores and raises again.
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SoftwarePartnerID() As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set
                ' Any Integer is accepted, including 0 and negative numbers, because no range is
                ' checked before the store.
                If (Me.SoftwarePartnerIDField.Equals(value) <> true) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Ordered members follow the three unordered ones and are written in ascending Order.
        ''' Inserting a member or renumbering one changes the element sequence the service expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CompanyID() As Integer
            Get
                ' Returns 0 for an instance that was never set or was read from a message without
                ' this element.
                Return Me.CompanyIDField
            End Get
            Set
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 makes this the fifth element on the wire, directly after CompanyID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property CustomerListID() As String
            Get
                ' Returns Nothing, not an empty string, when no value arrived. Calling Length or
                ' Trim on the result without a Nothing check throws NullReferenceException.
                Return Me.CustomerListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                ' Callers must test HasValue before reading Value, because reading Value on
                ' Nothing throws InvalidOperationException.
                Return Me.CreatedDTField
            End Get
            Set
                ' Nullable(Of Date).Equals treats two Nothing values as equal and Nothing against
                ' any date as unequal. With two dates, only ticks are compared and DateTimeKind is
                ' ignored. Setting the same instant with a different Kind therefore raises no
                ' event, and the old Kind is kept.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ModifiedDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' Uses the same rule as CreatedDT. The two setters are unrelated, so assigning
                ' both raises two separate events, in the order of the assignments.
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' No Name is given to DataMember, so the XML element name is the property name, Name.
        ''' Renaming this property renames the element and stops it from matching what the service
        ''' sends.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        ''' <summary>
        ''' Order 10 places IsActive eleventh on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                ' In a Visual Basic If, a Nothing condition acts like False. So "If c.IsActive
                ' Then" skips both False and Nothing, and "If Not c.IsActive Then" also skips
                ' Nothing, because Not Nothing is still Nothing.
                Return Me.IsActiveField
            End Get
            Set
                ' This is tri-state. Nothing and False are different values, so going from Nothing
                ' to False stores the value and raises PropertyChanged. Readers must not treat
                ' Nothing as inactive without deciding to.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        ''' Order 15 places BillAddress1 sixteenth on the wire, since each Order n lands at position
        ''' n + 1 after the three unordered members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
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
        ''' Order 24 places Phone twenty-fifth on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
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
        
        ''' <summary>
        ''' Order 29 places CreditLimit thirtieth on the wire, just before Notes.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property CreditLimit() As System.Nullable(Of Decimal)
            Get
                ' Returns Nothing when no limit was received. Treating that as 0 or as unlimited
                ' is left to the caller.
                Return Me.CreditLimitField
            End Get
            Set
                ' Decimal equality ignores scale: 100.0 and 100.00 are equal. Assigning 100.00
                ' over 100.0 keeps the old value and its scale, and raises no event. The same
                ' holds for Balance and TotalBalance.
                If (Me.CreditLimitField.Equals(value) <> true) Then
                    Me.CreditLimitField = value
                    ' Moving from Nothing to 0 counts as a change. Nothing and 0 are unequal, so
                    ' assigning 0 to an unset CreditLimit stores it and raises PropertyChanged.
                    Me.RaisePropertyChanged("CreditLimit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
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
        
        ''' <summary>
        ''' Order 33 places Balance thirty-fourth on the wire, immediately before TotalBalance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property Balance() As System.Nullable(Of Decimal)
            Get
                Return Me.BalanceField
            End Get
            Set
                ' Balance and TotalBalance are stored independently. Nothing here keeps either one
                ' consistent with CreditLimit or with each other.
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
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
        
        ''' <summary>
        ''' Order 39 places SyncID fortieth on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property SyncID() As System.Nullable(Of Long)
            Get
                Return Me.SyncIDField
            End Get
            Set
                ' Nullable(Of Long) uses the same Equals rule: Nothing equals only Nothing, and
                ' otherwise values are compared numerically.
                If (Me.SyncIDField.Equals(value) <> true) Then
                    ' Clearing counts as a change too. Assigning Nothing over a stored 42 is
                    ' unequal under Nullable Equals, so the field becomes Nothing and
                    ' PropertyChanged is raised.
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The odd property name is also the XML element name, so it must stay spelled exactly as
        ''' the service expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property DTSent2RALRIRENFromSP() As System.Nullable(Of Date)
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set
                ' DTSent2RALRIRENFromSP, CreatedInCISMDT and ModifiedInCISMDT follow the same date
                ' comparison described above, with DateTimeKind ignored.
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> true) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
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
        ''' Order 43 places CustomerType forty-fourth on the wire, after the three Nullable dates.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property CustomerType() As String
            Get
                Return Me.CustomerTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerTypeField, value) <> true) Then
                    Me.CustomerTypeField = value
                    Me.RaisePropertyChanged("CustomerType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 44 places JobType forty-fifth on the wire.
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
        
        ''' <summary>
        ''' Order 45 is the highest Order in the class, so JobTypeListID is written last, as element
        ''' 46 of 46. A member added after it needs a higher Order; members that share an Order are
        ''' sorted alphabetically among themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property JobTypeListID() As String
            Get
                Return Me.JobTypeListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.JobTypeListIDField, value) <> true) Then
                    Me.JobTypeListIDField = value
                    ' This setter also runs for the first value the serializer assigns, so a
                    ' freshly read object has already passed through these checks. No handler is
                    ' attached at that point, so those raises reach no listener.
                    Me.RaisePropertyChanged("JobTypeListID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised only by the setters above, and only when the stored value actually changes under
        ''' each property's own equality rule. ExtensionData never raises it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' DataContractSerializer assigns DataMember properties through their setters, so this also
        ''' runs while a message is being deserialized. The propertyName must match the property's
        ''' name exactly, or bindings listening for that property will not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so no Nothing
            ' check is needed. Handlers run synchronously on the setter's thread after the field
            ' has been assigned, so they read the new value.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
