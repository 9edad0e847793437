Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' Wire contract for one customer contact change from a software partner: CustomerContactFromQB's members in the CustomerChangesFromSP envelope.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CustomerContactChangesFromSP", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class CustomerContactChangesFromSP
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any members in incoming XML that this contract does not declare, so serializing
        ''' the object again writes them back out instead of dropping them. NonSerialized keeps this
        ''' store out of the field-based [Serializable] formatter, which would otherwise try to
        ''' persist it alongside the data fields.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the field-based formatter read a stream that lacks this field without
        ''' throwing, and the field keeps its default. For the Integer fields that default is 0, so
        ''' an absent ID reads the same as an ID of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CCCFSP_IDField As Integer
        
        ''' <summary>
        ''' The String fields start as Nothing rather than "" when a value is absent, and the
        ''' setters below treat Nothing as different from any string instance.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangeTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SoftwarePartnerIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactListIDField As String
        
        ''' <summary>
        ''' The Nullable(Of Date) fields stay Nothing when the sender leaves them out, which keeps
        ''' "no date" apart from a real date. Code that reads them must check HasValue before it
        ''' uses Value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FullNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactFirstNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactMiddleNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactLastNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CustomerContactField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactSalutationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactTitleField As String
        
        ''' <summary>
        ''' CreatedInCISMDT and ModifiedInCISMDT are kept separate from CreatedDT and ModifiedDT,
        ''' and nothing in this class copies one pair into the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MethodsField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContactTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusFromQBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MessageFromQBField As String
        
        ''' <summary>
        ''' SyncID is the only Long-sized member. Like the dates, it is Nothing until a value
        ''' arrives.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SyncIDField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DTSent2RALRIRENFromSPField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' This property is the serializer's round-trip store. Its setter raises no
        ''' PropertyChanged, unlike each data property below.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The five members with no Order (CCCFSP_ID, ChangeType, CompanyID, CustomerListID,
        ''' SoftwarePartnerID) are written first, in ordinal alphabetical order, and only then the
        ''' members with Order 2 through 20. Giving one of them an Order or renaming it changes the
        ''' element sequence on the wire, and an element that arrives out of sequence is not bound
        ''' to its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CCCFSP_ID() As Integer
            Get
                Return Me.CCCFSP_IDField
            End Get
            Set
                ' Equals on an Integer compares values. Writing 5 over 5 raises nothing, while
                ' writing 5 over 0 raises one PropertyChanged.
                If (Me.CCCFSP_IDField.Equals(value) <> true) Then
                    Me.CCCFSP_IDField = value
                    Me.RaisePropertyChanged("CCCFSP_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ChangeType() As String
            Get
                Return Me.ChangeTypeField
            End Get
            Set
                ' For strings the test is reference identity, not content. Assigning a separately
                ' built "A" over an existing "A" still counts as a change and raises the event,
                ' whereas assigning Nothing over Nothing, or the very same instance, does not.
                If (Object.ReferenceEquals(Me.ChangeTypeField, value) <> true) Then
                    Me.ChangeTypeField = value
                    Me.RaisePropertyChanged("ChangeType")
                End If
            End Set
        End Property
        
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
                ' Because the test is by reference, code that rebuilds the same ListID text on
                ' each refresh raises PropertyChanged every time, even though the value reads the
                ' same.
                If (Object.ReferenceEquals(Me.CustomerListIDField, value) <> true) Then
                    Me.CustomerListIDField = value
                    Me.RaisePropertyChanged("CustomerListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SoftwarePartnerID() As Integer
            Get
                Return Me.SoftwarePartnerIDField
            End Get
            Set
                ' An unset SoftwarePartnerID reads as 0, so writing 0 to a fresh object raises no
                ' event because it equals the default, while writing 3 raises one.
                If (Me.SoftwarePartnerIDField.Equals(value) <> true) Then
                    Me.SoftwarePartnerIDField = value
                    Me.RaisePropertyChanged("SoftwarePartnerID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 2 is the first explicit position, and no member uses Order 1. Only the relative
        ''' size of the numbers decides placement, and members that share a number are placed
        ''' alphabetically among themselves.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property ContactListID() As String
            Get
                Return Me.ContactListIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactListIDField, value) <> true) Then
                    Me.ContactListIDField = value
                    Me.RaisePropertyChanged("ContactListID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Nullable.Equals treats two Nothing values as equal and Nothing against a date as
                ' unequal. Clearing a set CreatedDT therefore raises the event once, and clearing
                ' it again raises nothing.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property ModifiedDT() As System.Nullable(Of Date)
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
        ''' Name and FullName are independent members. Setting one never updates the other.
        ''' </summary>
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
        Public Property ContactFirstName() As String
            Get
                Return Me.ContactFirstNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactFirstNameField, value) <> true) Then
                    Me.ContactFirstNameField = value
                    Me.RaisePropertyChanged("ContactFirstName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property ContactMiddleName() As String
            Get
                Return Me.ContactMiddleNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactMiddleNameField, value) <> true) Then
                    Me.ContactMiddleNameField = value
                    Me.RaisePropertyChanged("ContactMiddleName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ContactLastName() As String
            Get
                Return Me.ContactLastNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactLastNameField, value) <> true) Then
                    Me.ContactLastNameField = value
                    Me.RaisePropertyChanged("ContactLastName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property CustomerContact() As String
            Get
                Return Me.CustomerContactField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CustomerContactField, value) <> true) Then
                    Me.CustomerContactField = value
                    Me.RaisePropertyChanged("CustomerContact")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property ContactSalutation() As String
            Get
                Return Me.ContactSalutationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactSalutationField, value) <> true) Then
                    Me.ContactSalutationField = value
                    Me.RaisePropertyChanged("ContactSalutation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property ContactTitle() As String
            Get
                Return Me.ContactTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactTitleField, value) <> true) Then
                    Me.ContactTitleField = value
                    Me.RaisePropertyChanged("ContactTitle")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        ''' Methods is free-form text here, and this class neither parses nor checks it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property Methods() As String
            Get
                Return Me.MethodsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MethodsField, value) <> true) Then
                    Me.MethodsField = value
                    Me.RaisePropertyChanged("Methods")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property ContactType() As String
            Get
                Return Me.ContactTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContactTypeField, value) <> true) Then
                    Me.ContactTypeField = value
                    Me.RaisePropertyChanged("ContactType")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' StatusFromQB and MessageFromQB travel like any other member, and this class applies no
        ''' rule to their contents.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property SyncID() As System.Nullable(Of Long)
            Get
                Return Me.SyncIDField
            End Get
            Set
                ' Nullable(Of Long).Equals compares the wrapped values. Writing 7 over 7 raises
                ' nothing, and writing Nothing over 7 raises one event.
                If (Me.SyncIDField.Equals(value) <> true) Then
                    Me.SyncIDField = value
                    Me.RaisePropertyChanged("SyncID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This member has the highest Order, 20, so it is written last. A member added later needs
        ''' a larger number to follow it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property DTSent2RALRIRENFromSP() As System.Nullable(Of Date)
            Get
                Return Me.DTSent2RALRIRENFromSPField
            End Get
            Set
                If (Me.DTSent2RALRIRENFromSPField.Equals(value) <> true) Then
                    Me.DTSent2RALRIRENFromSPField = value
                    Me.RaisePropertyChanged("DTSent2RALRIRENFromSP")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attached here hear about changes to each data property but not to
        ''' ExtensionData. A freshly deserialized object has no listeners yet, so the setter calls
        ''' the deserializer makes while filling it raise nothing observable.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property's own name exactly, because binding code uses it
        ''' to decide which value to read again. RaiseEvent does nothing when no handler is
        ''' attached. The method is Protected, so a derived class can raise the event for its own
        ''' members.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
