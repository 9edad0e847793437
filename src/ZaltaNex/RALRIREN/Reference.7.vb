' Data contracts that carry unit-of-measure sets, their units and sales-rep records to and from a
' service, each one a property bag that can also raise change notifications for bound views. Every
' setter compares the incoming value with its backing field and, only when they differ, stores it
' and then calls the class's RaisePropertyChanged, which fires PropertyChanged with the property
' name. UOMSetFromQB lists UOMInfoFromQB as a known type, so a set carrying its unit list can
' travel wherever a plain set is declared. Each class keeps XML elements it does not recognize in
' ExtensionData, so they survive a read-then-write round trip.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ZaltaNex.RALRIREN
    
    ''' <summary>
    ''' A unit-of-measure set together with its units. Its contract namespace ends in RALRIREN, not
    ''' RALRIREN.LinqModel like its base class. The data contract serializer matches types by name and
    ''' namespace, so both must agree with what the service expects. Members inherited from
    ''' UOMSetFromQB are written before UOMUnitDetails, because base-class members come first on the
    ''' wire.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UOMInfoFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN")>  _
    Public Class UOMInfoFromQB
        Inherits UOMSetFromQB
        
        ''' <summary>
        ''' Holds the set's units. It starts as Nothing and no code here creates a list, so callers
        ''' must handle a null UOMUnitDetails. OptionalField lets the Serializable formatters read
        ''' payloads that lack this field without failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMUnitDetailsField As System.Collections.Generic.List(Of UOMUnitFromQB)
        
        '''<summary>
        '''Gets or sets the UOMUnitDetails value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UOMUnitDetails() As System.Collections.Generic.List(Of UOMUnitFromQB)
            Get
                ' Returns the stored list itself rather than a copy. A caller that adds or removes
                ' units changes this object in place, and no PropertyChanged is raised for that
                ' edit.
                Return Me.UOMUnitDetailsField
            End Get
            Set
                ' Compares by reference. Assigning a different list instance raises the event even
                ' if it holds the same units. Reassigning the same instance after editing it
                ' raises nothing, and so does setting Nothing when the field is already Nothing.
                If (Object.ReferenceEquals(Me.UOMUnitDetailsField, value) <> true) Then
                    Me.UOMUnitDetailsField = value
                    ' Uses the protected helper inherited from UOMSetFromQB, so handlers attached
                    ' to the base PropertyChanged event also hear about unit-list replacements.
                    Me.RaisePropertyChanged("UOMUnitDetails")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base contract for a unit-of-measure set. Data members with no Order are written first in
    ''' alphabetical order, CompanyID then UOMSetListID, and the ordered members follow from 2 up to
    ''' 10. Renaming or renumbering any member changes the XML element sequence the other side
    ''' expects. The KnownType entry lets the data contract serializer accept a UOMInfoFromQB where
    ''' this type is declared.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UOMSetFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(UOMInfoFromQB))>  _
    Public Class UOMSetFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized so the Serializable formatters skip it. Only the data contract
        ''' serializer fills and writes it, through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Plain Integer, so a payload without CompanyID leaves it at 0. Because DataMember emits
        ''' default values by default, 0 is still written out and cannot be told apart from an
        ''' explicit zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        ''' <summary>
        ''' Stored as text with no format check. Null is allowed and is written as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetListIDField As String
        
        ''' <summary>
        ''' Nullable, so an absent or nil element leaves Nothing rather than a default date. The
        ''' same holds for the other nullable date fields below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetTypeField As String
        
        ''' <summary>
        ''' Has three states. Nothing means the value was not supplied, which differs from False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Like CompanyID, a missing value reads as 0 and is always written back.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSFQB_IDField As Integer
        
        ''' <summary>
        ''' Holds unknown elements captured during deserialization. Its setter stores the value
        ''' without comparison or notification, because it is not a bound property.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CompanyID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                ' Returns the stored Integer; with no payload value this is 0.
                Return Me.CompanyIDField
            End Get
            Set
                ' Integer Equals compares values. Setting 5 over 5 raises nothing, while 5 then 7
                ' stores 7 and raises "CompanyID".
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSetListID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UOMSetListID() As String
            Get
                Return Me.UOMSetListIDField
            End Get
            Set
                ' Strings are compared by reference, not by text. Two equal strings from different
                ' sources, such as one read from XML and one built in code, are distinct
                ' instances, so the event fires even though the text is unchanged.
                If (Object.ReferenceEquals(Me.UOMSetListIDField, value) <> true) Then
                    Me.UOMSetListIDField = value
                    Me.RaisePropertyChanged("UOMSetListID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CreatedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' Nullable(Of Date).Equals treats two Nothings as equal and Nothing against a
                ' value as unequal. Two dates are compared by DateTime.Equals, which looks only at
                ' ticks. Setting a value with the same ticks but a different Kind therefore keeps
                ' the old Kind and raises nothing.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ModifiedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ModifiedDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' Uses the same tick-only comparison as CreatedDT. The field and the event stay
                ' untouched when only the Kind differs.
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSetName value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property UOMSetName() As String
            Get
                Return Me.UOMSetNameField
            End Get
            Set
                ' Same reference rule as UOMSetListID. Reassigning equal text from a new string
                ' still notifies.
                If (Object.ReferenceEquals(Me.UOMSetNameField, value) <> true) Then
                    Me.UOMSetNameField = value
                    Me.RaisePropertyChanged("UOMSetName")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSetType value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property UOMSetType() As String
            Get
                Return Me.UOMSetTypeField
            End Get
            Set
                ' Also compared by reference, so the same caveat about equal text from a different
                ' instance applies.
                If (Object.ReferenceEquals(Me.UOMSetTypeField, value) <> true) Then
                    Me.UOMSetTypeField = value
                    Me.RaisePropertyChanged("UOMSetType")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsActive value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nothing to False counts as a change and notifies. False to False does not.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the DeletedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Clearing back to Nothing is a change when a date was stored, and it raises
                ' "DeletedDT".
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CreatedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' The nullable tick comparison applies here as well; only a change in ticks or in
                ' presence notifies.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ModifiedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Same rule as CreatedInCISMDT. Setting the identical value twice raises the event
                ' once.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSFQB_ID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property UOMSFQB_ID() As Integer
            Get
                Return Me.UOMSFQB_IDField
            End Get
            Set
                ' Integer comparison. Resetting to 0 from any other value notifies.
                If (Me.UOMSFQB_IDField.Equals(value) <> true) Then
                    Me.UOMSFQB_IDField = value
                    Me.RaisePropertyChanged("UOMSFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived contracts such as UOMInfoFromQB raise notifications through this
        ''' one event. Every setter calls it only after storing the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copies the delegate to a local first. A handler removed on another thread between
            ' the test and the call then cannot leave a null delegate to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers nothing happens, so unbound instances pay only for the
            ' comparison in each setter.
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setting thread and see the new value. An
                ' exception from a handler escapes the setter after the field has already changed.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract for one unit inside a set. It refers to its set only through the UOMSetListID and
    ''' UOMSetName strings, and nothing here checks them against any UOMSetFromQB. The members with
    ''' no Order come first alphabetically, CompanyID, UOMSetListID, UOMUnitName, followed by Orders
    ''' 3 through 11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UOMUnitFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class UOMUnitFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the Serializable formatters and filled only through ExtensionData by the data
        ''' contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Integer field, so an absent value reads as 0 and is always written.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMUnitNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMUnitAbbreviationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UOMSetNameField As String
        
        ''' <summary>
        ''' Nullable Decimal. Nothing means no ratio was supplied, which differs from a ratio of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConversionRatioField As System.Nullable(Of Decimal)
        
        ''' <summary>
        ''' Each default-unit flag is a separate three-state value, and the class does not relate
        ''' one flag to another or to other units.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsBaseUnitField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsSalesDefaultUnitField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsPurchaseDefaultUnitField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsShippingDefaultUnitField As System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Nullable date. Absent or nil input leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unknown elements from the payload are kept here for round-tripping. Setting it raises no
        ''' notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CompanyID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Value comparison. Setting the current number again raises nothing.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSetListID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UOMSetListID() As String
            Get
                Return Me.UOMSetListIDField
            End Get
            Set
                ' Reference comparison, so equal text from a new string instance still raises
                ' "UOMSetListID".
                If (Object.ReferenceEquals(Me.UOMSetListIDField, value) <> true) Then
                    Me.UOMSetListIDField = value
                    Me.RaisePropertyChanged("UOMSetListID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMUnitName value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property UOMUnitName() As String
            Get
                Return Me.UOMUnitNameField
            End Get
            Set
                ' Same reference rule. Null is accepted, and Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.UOMUnitNameField, value) <> true) Then
                    Me.UOMUnitNameField = value
                    Me.RaisePropertyChanged("UOMUnitName")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMUnitAbbreviation value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property UOMUnitAbbreviation() As String
            Get
                Return Me.UOMUnitAbbreviationField
            End Get
            Set
                ' Compared by reference like the other strings. No length or format rule is
                ' applied.
                If (Object.ReferenceEquals(Me.UOMUnitAbbreviationField, value) <> true) Then
                    Me.UOMUnitAbbreviationField = value
                    Me.RaisePropertyChanged("UOMUnitAbbreviation")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the UOMSetName value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property UOMSetName() As String
            Get
                Return Me.UOMSetNameField
            End Get
            Set
                ' This copy of the set name is independent of UOMSetFromQB.UOMSetName. Changing
                ' one never updates the other.
                If (Object.ReferenceEquals(Me.UOMSetNameField, value) <> true) Then
                    Me.UOMSetNameField = value
                    Me.RaisePropertyChanged("UOMSetName")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ConversionRatio value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property ConversionRatio() As System.Nullable(Of Decimal)
            Get
                Return Me.ConversionRatioField
            End Get
            Set
                ' Decimal.Equals compares numeric value and ignores scale. Setting 2.00 over 2.0
                ' keeps 2.0 and raises nothing, while Nothing to 0 is a change.
                If (Me.ConversionRatioField.Equals(value) <> true) Then
                    Me.ConversionRatioField = value
                    Me.RaisePropertyChanged("ConversionRatio")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsBaseUnit value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property IsBaseUnit() As System.Nullable(Of Boolean)
            Get
                Return Me.IsBaseUnitField
            End Get
            Set
                ' Nullable Boolean comparison. True to Nothing notifies, and True to True does
                ' not.
                If (Me.IsBaseUnitField.Equals(value) <> true) Then
                    Me.IsBaseUnitField = value
                    Me.RaisePropertyChanged("IsBaseUnit")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsSalesDefaultUnit value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property IsSalesDefaultUnit() As System.Nullable(Of Boolean)
            Get
                Return Me.IsSalesDefaultUnitField
            End Get
            Set
                ' Same three-state comparison as IsBaseUnit.
                If (Me.IsSalesDefaultUnitField.Equals(value) <> true) Then
                    Me.IsSalesDefaultUnitField = value
                    Me.RaisePropertyChanged("IsSalesDefaultUnit")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsPurchaseDefaultUnit value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property IsPurchaseDefaultUnit() As System.Nullable(Of Boolean)
            Get
                Return Me.IsPurchaseDefaultUnitField
            End Get
            Set
                ' Same three-state comparison; the flag is stored without regard to the sales or
                ' shipping flags.
                If (Me.IsPurchaseDefaultUnitField.Equals(value) <> true) Then
                    Me.IsPurchaseDefaultUnitField = value
                    Me.RaisePropertyChanged("IsPurchaseDefaultUnit")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsShippingDefaultUnit value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property IsShippingDefaultUnit() As System.Nullable(Of Boolean)
            Get
                Return Me.IsShippingDefaultUnitField
            End Get
            Set
                ' Same three-state comparison as the other default-unit flags.
                If (Me.IsShippingDefaultUnitField.Equals(value) <> true) Then
                    Me.IsShippingDefaultUnitField = value
                    Me.RaisePropertyChanged("IsShippingDefaultUnit")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CreatedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' Tick-only DateTime comparison inside the Nullable. A Kind-only difference leaves
                ' the field and its Kind unchanged.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ModifiedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Same comparison as CreatedInCISMDT.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Backed by the hidden PropertyChangedEvent field that this class's own
        ''' RaisePropertyChanged reads.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Mirrors UOMSetFromQB.RaisePropertyChanged, since this class does not derive from it. It
        ''' snapshots the handler, skips an empty list and then invokes it synchronously.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract for a sales rep. Unlike the set contract, CreatedDT and ModifiedDT are plain Date
    ''' values that can never be Nothing. CompanyID and SalesRepListID come first alphabetically,
    ''' then Orders 2 through 11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="SalesRepFromQB", [Namespace]:="http://schemas.datacontract.org/2004/07/RALRIREN.LinqModel")>  _
    Public Class SalesRepFromQB
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Skipped by the Serializable formatters. The data contract serializer reaches it through
        ''' ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Missing input reads as 0, and the value is always emitted.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyIDField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepListIDField As String
        
        ''' <summary>
        ''' Non-nullable Date. A payload without it leaves Date.MinValue, and that value is written
        ''' back out because default values are emitted.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDTField As Date
        
        ''' <summary>
        ''' Same as CreatedDT. A missing modification time becomes Date.MinValue rather than
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedDTField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepInitialField As String
        
        ''' <summary>
        ''' Another record's list ID kept as plain text. Nothing here resolves or validates it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepRefListIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SalesRepFullNameField As String
        
        ''' <summary>
        ''' Three-state flag. Nothing differs from False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DeletedDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedInCISMDTField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ModifiedInCISMDTField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Integer identifier. It is 0 until set or read from a payload.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SRFQB_IDField As Integer
        
        ''' <summary>
        ''' Holds unrecognized elements for round-tripping and raises no notification.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CompanyID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CompanyID() As Integer
            Get
                Return Me.CompanyIDField
            End Get
            Set
                ' Value comparison on Integer. Only a different number notifies.
                If (Me.CompanyIDField.Equals(value) <> true) Then
                    Me.CompanyIDField = value
                    Me.RaisePropertyChanged("CompanyID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the SalesRepListID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SalesRepListID() As String
            Get
                Return Me.SalesRepListIDField
            End Get
            Set
                ' Reference comparison, so equal text held in a new string instance still
                ' notifies.
                If (Object.ReferenceEquals(Me.SalesRepListIDField, value) <> true) Then
                    Me.SalesRepListIDField = value
                    Me.RaisePropertyChanged("SalesRepListID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CreatedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property CreatedDT() As Date
            Get
                Return Me.CreatedDTField
            End Get
            Set
                ' DateTime.Equals compares ticks only. Assigning New Date() over Date.MinValue
                ' raises nothing, and a Kind-only difference is ignored.
                If (Me.CreatedDTField.Equals(value) <> true) Then
                    Me.CreatedDTField = value
                    Me.RaisePropertyChanged("CreatedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ModifiedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ModifiedDT() As Date
            Get
                Return Me.ModifiedDTField
            End Get
            Set
                ' Same tick-only rule as CreatedDT on a non-nullable Date.
                If (Me.ModifiedDTField.Equals(value) <> true) Then
                    Me.ModifiedDTField = value
                    Me.RaisePropertyChanged("ModifiedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the SalesRepInitial value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property SalesRepInitial() As String
            Get
                Return Me.SalesRepInitialField
            End Get
            Set
                ' Reference comparison on the string. A null value is allowed.
                If (Object.ReferenceEquals(Me.SalesRepInitialField, value) <> true) Then
                    Me.SalesRepInitialField = value
                    Me.RaisePropertyChanged("SalesRepInitial")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the SalesRepRefListID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property SalesRepRefListID() As String
            Get
                Return Me.SalesRepRefListIDField
            End Get
            Set
                ' Same reference rule as the other string properties.
                If (Object.ReferenceEquals(Me.SalesRepRefListIDField, value) <> true) Then
                    Me.SalesRepRefListIDField = value
                    Me.RaisePropertyChanged("SalesRepRefListID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the SalesRepFullName value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property SalesRepFullName() As String
            Get
                Return Me.SalesRepFullNameField
            End Get
            Set
                ' Reference comparison. Equal text from a new instance still raises
                ' "SalesRepFullName".
                If (Object.ReferenceEquals(Me.SalesRepFullNameField, value) <> true) Then
                    Me.SalesRepFullNameField = value
                    Me.RaisePropertyChanged("SalesRepFullName")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the IsActive value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property IsActive() As System.Nullable(Of Boolean)
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Nullable Boolean comparison. Nothing to False notifies.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the DeletedDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property DeletedDT() As System.Nullable(Of Date)
            Get
                Return Me.DeletedDTField
            End Get
            Set
                ' Nullable date comparison. Setting Nothing clears a stored date and notifies.
                If (Me.DeletedDTField.Equals(value) <> true) Then
                    Me.DeletedDTField = value
                    Me.RaisePropertyChanged("DeletedDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the CreatedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property CreatedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.CreatedInCISMDTField
            End Get
            Set
                ' The tick-only comparison applies inside the Nullable.
                If (Me.CreatedInCISMDTField.Equals(value) <> true) Then
                    Me.CreatedInCISMDTField = value
                    Me.RaisePropertyChanged("CreatedInCISMDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the ModifiedInCISMDT value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property ModifiedInCISMDT() As System.Nullable(Of Date)
            Get
                Return Me.ModifiedInCISMDTField
            End Get
            Set
                ' Same as CreatedInCISMDT.
                If (Me.ModifiedInCISMDTField.Equals(value) <> true) Then
                    Me.ModifiedInCISMDTField = value
                    Me.RaisePropertyChanged("ModifiedInCISMDT")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Gets or sets the SRFQB_ID value.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property SRFQB_ID() As Integer
            Get
                Return Me.SRFQB_IDField
            End Get
            Set
                ' Integer comparison. Repeating the current value raises nothing.
                If (Me.SRFQB_IDField.Equals(value) <> true) Then
                    Me.SRFQB_IDField = value
                    Me.RaisePropertyChanged("SRFQB_ID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared separately in each class, so subscribing to a sales rep's event hears nothing
        ''' from set or unit objects.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Snapshots PropertyChangedEvent, returns when there are no handlers and otherwise calls
        ''' them synchronously after the setter has stored the value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
